Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>
''' Each test adds its own patient number through AddPatient, which first deletes any earlier
''' patient row and history under that number, so reruns start from the same state.
''' </summary>
Public Class LoadPatientTests

    <Fact>
    Public Sub EnterLoadsThePatientIntoTheLabelsAndTheEditFields()
        AddPatient("T/LOAD1")
        Dim page As New PageClient()
        page.Open()
        ' The spaces and lower case check that the page passes the typed ID through
        ' PatientNumberConvert before the lookup. The field comes back in stored form as T/LOAD1.
        page.Fields("txtPatient") = " t/load1 "
        page.PostBack("btnLoad")
        ' The expected age comes from the same database query the page uses, so the test holds on
        ' any day. It differs from the stored 1/1/1, which shows that the boxes are recomputed
        ' from the birth date.
        Dim age As DataRow = New BillingBLL().GetAgeDetails(New Date(1990, 5, 20)).Rows(0)
        Assert.Equal("Mr. JOHN MATHEW", page.Label("lblPatName"))
        Assert.Equal("Male", page.Label("lblGender"))
        Assert.Equal("20/05/1990", page.Label("lblDOB"))
        ' The stored second address part is blank, and the label joins only the parts that hold
        ' text.
        Assert.Equal("A,C,D", page.Label("lblAddress"))
        Assert.Equal("1", page.Label("lblYearAge"))
        Assert.Equal("john@mail.com", page.Label("lblEmail"))
        Assert.Equal("T/LOAD1", page.Fields("txtPatient"))
        Assert.Equal("01", page.Fields("cmbtitle"))
        Assert.Equal("JOHN MATHEW", page.Fields("txtPtName"))
        Assert.Equal("M", page.Fields("cmbGender"))
        Assert.Equal("20/05/1990", page.Fields("txtDOB"))
        Assert.Equal(age("YEARS") & "/" & age("MONTHS") & "/" & age("DAYS"), page.Fields("txtYear") & "/" & page.Fields("txtMonth") & "/" & page.Fields("txtDay"))
        Assert.Equal("", page.Fields("txtAddr2"))
        Assert.Equal("9847000001", page.Fields("txtNewMobileNo"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page.Fields("txtFrom"))
    End Sub

    <Fact>
    Public Sub WithoutABirthDateTheAgeBoxesHoldTheStoredAge()
        ' With no birth date there is nothing to compute from, so the boxes keep the stored age of
        ' 1 year, 1 month and 1 day.
        Dim page As PageClient = PageClient.Loaded("T/LOAD2", withDob:=False)
        Assert.Equal("", page.Fields("txtDOB"))
        Assert.Equal("1/1/1", page.Fields("txtYear") & "/" & page.Fields("txtMonth") & "/" & page.Fields("txtDay"))
    End Sub

    <Theory>
    <InlineData("T/NONE", "No details found")>
    <InlineData("T*LOAD3", "Invalid Patient ID")>
    Public Sub AnUnknownOrMalformedIdIsRefusedAndClearsTheForm(ByVal id As String, ByVal message As String)
        ' A successful load comes first, so the refused ID must also clear what that load had
        ' filled in.
        Dim page As PageClient = PageClient.Loaded("T/LOAD3")
        page.Fields("txtPatient") = id
        page.PostBack("btnLoad")
        Assert.Contains("ShowError('Warning','" & message & "');", page.Response)
        Assert.Equal("", page.Label("lblPatName"))
        Assert.Equal("", page.Fields("txtPtName"))
    End Sub

    <Theory>
    <InlineData(" ip/12-a ", "IP/12-A")>
    <InlineData("ip 12", "")>
    <InlineData("ip*12", "")>
    <InlineData("   ", "")>
    Public Sub PatientNumberConvertKeepsOnlyLettersDigitsSlashAndDash(ByVal typed As String, ByVal expected As String)
        ' A space or '*' falls outside [A-Z0-9/-], so the whole ID is refused rather than
        ' stripped. Blank input trims to "", which fails the pattern's +.
        Assert.Equal(expected, New PatientBLL().PatientNumberConvert(typed))
    End Sub

    <Fact>
    Public Sub GetAgeDetailsCountsTheDaysAcrossAMonthsEnd()
        ' Born on the last day of last month: only days have passed, unless this month already
        ' reached that day.
        Dim dob As Date = New Date(Date.Today.Year, Date.Today.Month, 1).AddDays(-1)
        Dim age As DataRow = New BillingBLL().GetAgeDetails(dob).Rows(0)
        Assert.Equal(0, CInt(age("YEARS")))
        Assert.InRange(CInt(age("DAYS")), 0, 30)
        ' Instead of fixed numbers, the returned months and days are added back onto dob and must
        ' land on today, whatever the lengths of the months involved.
        Assert.Equal(Date.Today, dob.AddMonths(CInt(age("MONTHS"))).AddDays(CInt(age("DAYS"))))
    End Sub
End Class
