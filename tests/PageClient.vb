Imports System.Configuration
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Net
Imports Npgsql

''' <summary>
''' Drives the started page as a browser does: a GET, then async postbacks through UpdatePanel1
''' that post the form's fields as they stand, and reads the panel's new content.
''' </summary>
Public Class PageClient
    Public Shared ReadOnly Url As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/IP/PatientBillingInfoChange.aspx"
    Private ReadOnly client As New HttpClient()
    Private query As String = ""
    ''' <summary>The form's fields, by name, as the browser would post them.</summary>
    Public ReadOnly Fields As New Dictionary(Of String, String)
    ''' <summary>The whole text of the last answer: the page, or the async postback's delta.</summary>
    Public Property Response As String

    ''' <summary>A page that has loaded this patient, added anew as TestDb.AddPatient adds it.</summary>
    Public Shared Function Loaded(ByVal ptno As String, Optional ByVal query As String = "", Optional ByVal withDob As Boolean = True) As PageClient
        AddPatient(ptno, withDob)
        Dim page As New PageClient()
        page.Open(query)
        page.Fields("txtPatient") = ptno
        page.PostBack("btnLoad")
        Return page
    End Function

    Public Function Open(Optional ByVal strQuery As String = "") As String
        query = strQuery
        Response = client.GetStringAsync(Url & query).Result
        ReadFields(Response)
        Return Response
    End Function

    ''' <summary>What __doPostBack(target, '') sends for a trigger of UpdatePanel1.</summary>
    Public Sub PostBack(ByVal target As String)
        Dim body As New Dictionary(Of String, String)(Fields)
        body("ScriptManager1") = "UpdatePanel1|" & target
        body("__EVENTTARGET") = target
        body("__EVENTARGUMENT") = ""
        body("__ASYNCPOST") = "true"
        Dim req As New HttpRequestMessage(HttpMethod.Post, Url & query) With {.Content = New FormUrlEncodedContent(body)}
        req.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Response = client.SendAsync(req).Result.Content.ReadAsStringAsync().Result
        ' The delta is a run of length|type|id|content| entries.
        Dim i As Integer = 0
        While i < Response.Length
            Dim parts(2) As String
            For k As Integer = 0 To 2
                Dim j As Integer = Response.IndexOf("|"c, i)
                parts(k) = Response.Substring(i, j - i)
                i = j + 1
            Next
            Dim content As String = Response.Substring(i, CInt(parts(0)))
            i += content.Length + 1
            If parts(1) = "hiddenField" Then Fields(parts(2)) = content
            If parts(1) = "updatePanel" Then ReadFields(content)
        End While
    End Sub

    ''' <summary>The text of the label with that id in the last answer.</summary>
    Public Function Label(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Response, "<label id=""" & id & """[^>]*>([^<]*)</label>").Groups(1).Value).Trim()
    End Function

    Private Sub ReadFields(ByVal html As String)
        For Each tag As Match In Regex.Matches(html, "<input [^>]*>")
            If Regex.IsMatch(tag.Value, "type=""(button|submit)""") Then Continue For
            Fields(Attr(tag.Value, "name")) = WebUtility.HtmlDecode(Attr(tag.Value, "value"))
        Next
        For Each sel As Match In Regex.Matches(html, "<select name=""(\w+)""(.*?)</select>", RegexOptions.Singleline)
            Dim opt As Match = Regex.Match(sel.Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(sel.Value, "<option value=""([^""]*)""")
            Fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(opt.Groups(1).Value)
        Next
    End Sub

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Return Regex.Match(tag, " " & name & "=""([^""]*)""").Groups(1).Value
    End Function
End Class

''' <summary>
''' The page's database, for the tests' own rows and for reading what the page stored.
''' </summary>
Public Module TestDb
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString), cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            con.Open()
            dt.Load(cmd.ExecuteReader())
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' A patient of registration, with this number and no saved changes. The birth date is
    ''' 20/05/1990 unless withDob is False; the stored age is 1 year, 1 month and 1 day.
    ''' </summary>
    Public Sub AddPatient(ByVal ptno As String, Optional ByVal withDob As Boolean = True)
        Query("DELETE FROM patient_billing_info_change WHERE pbc_ptno = @p0; DELETE FROM patient WHERE ptc_ptno = @p0; " &
              "INSERT INTO patient VALUES (@p0, '01', 'JOHN MATHEW', 'M', @p1, 1, 1, 1, 'A', '', 'C', 'D', 'MARY', '9847000001', 'john@mail.com')",
              ptno, If(withDob, CObj(New Date(1990, 5, 20)), DBNull.Value))
    End Sub
End Module
