Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Checks the first GET of the page, before any postback.
''' </summary>
Public Class OpenPageTests

    <Fact>
    Public Sub OpensWithTheSalutationsAsTitlesAndTheCaptionsInPlace()
        Dim html As String = New PageClient().Open()
        ' Collects the value=text pairs of the cmbtitle options in page order.
        Dim titles As String = String.Join(";", Regex.Matches(Regex.Match(html, "<select name=""cmbtitle"".*?</select>", RegexOptions.Singleline).Value,
                                                             "<option value=""([^""]*)"">([^<]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value & "=" & m.Groups(2).Value))
        Dim rows As String = String.Join(";", TestDb.Query("SELECT sa_code, sa_alias FROM salutation ORDER BY sa_code").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "=" & r(1)))
        ' Guards against an empty salutation table, where both lists would be "" and the next
        ' check would pass trivially.
        Assert.NotEqual("", rows)
        ' The titles must match the table row for row in sa_code order, with the code as the value
        ' and the alias as the text.
        Assert.Equal(rows, titles)
        ' A lower bound of 0 requires the caption to be present, and the upper bound requires it
        ' to appear before the txtPatient box.
        Assert.InRange(html.IndexOf(">Patient ID<"), 0, html.IndexOf("id=""txtPatient"""))
        ' The head's script receives the server's date.
        Assert.Contains("var strServerDate = '" & Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "'", html)
    End Sub
End Class
