// Stand-in for the outside date-picker script that the page includes; not that script itself.
// NewCal(id, format) opens a small calendar under the field with that id, starting at the field's
// date (or today), and writes the picked day into the field as dd/MM/yyyy, the one format that
// this page asks for ('ddmmyyyy'). A click outside the calendar closes it.
function NewCal(strId, strFormat) {
    var txt = document.getElementById(strId);
    CloseCal();
    var m = /^(\d\d)\/(\d\d)\/(\d{4})$/.exec(txt.value);
    var dtShown = m ? new Date(+m[3], m[2] - 1, 1) : new Date();
    var div = document.createElement('div');
    var rect = txt.getBoundingClientRect();
    div.id = 'divNewCal';
    div.style.cssText = 'position: absolute; z-index: 1000; background: #fff; border: 1px solid #888; padding: 4px;' +
        'left: ' + (rect.left + window.pageXOffset) + 'px; top: ' + (rect.bottom + window.pageYOffset) + 'px;';
    document.body.appendChild(div);

    function Two(n) { return (n < 10 ? '0' : '') + n; }

    function Draw() {
        var y = dtShown.getFullYear(), mo = dtShown.getMonth();
        var first = new Date(y, mo, 1).getDay(), days = new Date(y, mo + 1, 0).getDate();
        var html = '<div><a href="#" data-move="-1">&lt;</a> ' + y + '-' + Two(mo + 1) +
            ' <a href="#" data-move="1">&gt;</a></div><table><tr><th>Su</th><th>Mo</th><th>Tu</th><th>We</th><th>Th</th><th>Fr</th><th>Sa</th></tr><tr>';
        for (var i = 0; i < first; i++) html += '<td></td>';
        for (var d = 1; d <= days; d++) {
            html += '<td><a href="#" data-day="' + d + '">' + d + '</a></td>';
            if ((first + d) % 7 == 0) html += '</tr><tr>';
        }
        div.innerHTML = html + '</tr></table>';
    }

    div.onclick = function (e) {
        e.preventDefault();
        var a = e.target;
        if (a.getAttribute('data-move')) {
            dtShown = new Date(dtShown.getFullYear(), dtShown.getMonth() + (+a.getAttribute('data-move')), 1);
            Draw();
        } else if (a.getAttribute('data-day')) {
            txt.value = Two(+a.getAttribute('data-day')) + '/' + Two(dtShown.getMonth() + 1) + '/' + dtShown.getFullYear();
            CloseCal();
        }
    };
    Draw();
}

function CloseCal() {
    var div = document.getElementById('divNewCal');
    if (div) div.parentNode.removeChild(div);
}

document.addEventListener('mousedown', function (e) {
    var div = document.getElementById('divNewCal');
    if (div && !div.contains(e.target) && e.target.getAttribute('onfocus') == null) CloseCal();
});
