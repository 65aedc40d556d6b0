Imports System.Globalization
Imports Cylaza.Mediware.CAS.Core
Imports Xunit

''' <summary>
''' Saves go through the page, while the stored rows are read back directly with TestDb.
''' </summary>
Public Class SaveChangeTests

    <Theory>
    <InlineData("T/SAVE1", "", "IP")>
    <InlineData("T/SAVE2", "?CModule=OP", "OP")>
    Public Sub SaveKeepsTheOldAndNewValuesAndUpdatesThePatient(ByVal ptno As String, ByVal query As String, ByVal cModule As String)
        ' With "?CModule=OP" the module stored is OP; with no query it is IP.
        Dim page As PageClient = PageClient.Loaded(ptno, query)
        page.Fields("txtPtName") = "JOHN M MATHEW"
        page.Fields("txtAddr2") = "near church"
        page.Fields("txtNewMobileNo") = "9847111111"
        page.Fields("txtNewEmail") = "ab@mail.com"
        page.PostBack("btnSave")
        Assert.Contains("ShowError('Info','Data saved successfully');", page.Response)
        Assert.Equal("", page.Fields("txtPatient"))
        Assert.Equal("", page.Fields("txtPtName"))
        Dim pat As DataRow = TestDb.Query("SELECT ptc_name, ptc_loadd2, ptc_mobile, ptc_email FROM patient WHERE ptc_ptno = @p0", ptno).Rows(0)
        ' The address is stored upper-case as NEAR CHURCH, while the email keeps the case it was
        ' typed in.
        Assert.Equal("JOHN M MATHEW|NEAR CHURCH|9847111111|ab@mail.com", String.Join("|", pat.ItemArray))
        Dim hist As DataTable = TestDb.Query("SELECT pbc_oldname, pbc_newname, pbc_oldaddr2, pbc_newaddr2, pbc_oldmobile, pbc_newmobile, pbc_oldemail, pbc_newemail, " &
                                             "pbd_olddob, pbd_datefrom, pbc_module FROM patient_billing_info_change WHERE pbc_ptno = @p0", ptno)
        ' Only one row exists because AddPatient removed the earlier history of this number.
        Assert.Equal(1, hist.Rows.Count)
        ' The old name is "Mr. JOHN MATHEW", the salutation alias joined with the name as the load
        ' showed it, not the bare stored name. The old second address part is "".
        Assert.Equal("Mr. JOHN MATHEW|JOHN M MATHEW||NEAR CHURCH|9847000001|9847111111|john@mail.com|ab@mail.com", String.Join("|", hist.Rows(0).ItemArray.Take(8)))
        Assert.Equal(New Date(1990, 5, 20), hist.Rows(0)("pbd_olddob"))
        Assert.Equal(Date.Today, hist.Rows(0)("pbd_datefrom"))
        Assert.Equal(cModule, hist.Rows(0)("pbc_module"))
    End Sub

    <Theory>
    <InlineData("txtPatient", "", "Enter Patient ID")>
    <InlineData("txtDOB", "31/02/2020", "Invalid Date of Birth")>
    <InlineData("txtFrom", "", "Invalid Date")>
    <InlineData("txtNewEmail", "a@b", "Not a valid email id")>
    Public Sub EachCheckStopsTheSaveWithItsMessage(ByVal field As String, ByVal value As String, ByVal message As String)
        ' A separate patient number for each field keeps the four cases from seeing each other's
        ' rows.
        Dim ptno As String = "T/CHECK-" & field.ToUpperInvariant()
        Dim page As PageClient = PageClient.Loaded(ptno)
        page.Fields(field) = value
        page.PostBack("btnSave")
        Assert.Contains("ShowError('Warning','" & message & "');", page.Response)
        ' No history row and an unchanged name show that each check stops the save before anything
        ' reaches the database.
        Assert.Equal(0, TestDb.Query("SELECT 1 FROM patient_billing_info_change WHERE pbc_ptno = @p0", ptno).Rows.Count)
        Assert.Equal("JOHN MATHEW", TestDb.Query("SELECT ptc_name FROM patient WHERE ptc_ptno = @p0", ptno).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub BlankAgesAndAnUnknownOldBirthDateAreStoredAsNoValue()
        ' Loading with no birth date leaves the old birth date unset, which the save must store as
        ' null.
        Dim page As PageClient = PageClient.Loaded("T/SAVE3", withDob:=False)
        page.Fields("txtDOB") = "01/02/1991"
        page.Fields("txtYear") = ""
        page.Fields("txtMonth") = " "
        page.PostBack("btnSave")
        Assert.Contains("ShowError('Info','Data saved successfully');", page.Response)
        ' The blank and space-only ages become null. The typed 01/02/1991 is read day first, so
        ' ::text shows 1991-02-01.
        Assert.Equal("|||1991-02-01", String.Join("|", TestDb.Query("SELECT ptn_yearage, ptn_monthage, pbd_olddob, ptd_dob::text FROM patient " &
            "JOIN patient_billing_info_change ON pbc_ptno = ptc_ptno WHERE ptc_ptno = 'T/SAVE3'").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub ASaveForANumberWithNoRecordFailsAndLeavesNoHistory()
        Dim page As PageClient = PageClient.Loaded("T/GONE")
        ' Deleting the patient after the load makes the UPDATE match no row. The insert before it
        ' is rolled back, so no history remains, and the page shows "Failed to Save" rather than
        ' the error text.
        TestDb.Query("DELETE FROM patient WHERE ptc_ptno = 'T/GONE'")
        page.PostBack("btnSave")
        Assert.Contains("ShowError('Error','Failed to Save');", page.Response)
        Assert.Equal(0, TestDb.Query("SELECT 1 FROM patient_billing_info_change WHERE pbc_ptno = 'T/GONE'").Rows.Count)
    End Sub

    <Fact>
    Public Sub AnIdTypedAfterTheLoadIsNotSavedWithTheLoadedDetails()
        ' T/OTHER exists, so the refusal comes from the typed ID differing from the loaded one,
        ' not from a missing patient.
        AddPatient("T/OTHER")
        Dim page As PageClient = PageClient.Loaded("T/SAVE4")
        page.Fields("txtPtName") = "JOHN M MATHEW"
        page.Fields("txtPatient") = "T/OTHER"
        page.PostBack("btnSave")
        Assert.Contains("ShowError('Warning','Load the patient before saving');", page.Response)
        Assert.Equal("JOHN MATHEW", TestDb.Query("SELECT ptc_name FROM patient WHERE ptc_ptno = 'T/OTHER'").Rows(0)(0))
    End Sub

    <Theory>
    <InlineData("05/01/2020", True)>
    <InlineData("5/1/2020", False)>
    <InlineData("31/02/2020", False)>
    <InlineData("2020-01-05", False)>
    <InlineData("", False)>
    Public Sub ConvertToDateTakesOnlyADateInExactlyTheFormat(ByVal text As String, ByVal ok As Boolean)
        Dim result As Date
        Assert.Equal(ok, New GenFunction().ConvertToDate(text, result, "dd/MM/yyyy"))
        ' "05/01/2020" is read as day 5 of month 1.
        If ok Then Assert.Equal(New Date(2020, 1, 5), result)
    End Sub

    ''' <summary>
    ''' Upper-case letters and a long final part are accepted. A doubled @ and a missing dot after
    ''' the @ are refused.
    ''' </summary>
    <Theory>
    <InlineData("T/EMAIL1", "Ab@Mail.com", True)>
    <InlineData("T/EMAIL2", "ab@mail.online", True)>
    <InlineData("T/EMAIL3", "ab@@mail.com", False)>
    <InlineData("T/EMAIL4", "ab@mailxcom", False)>
    Public Sub IsEmailTakesAddressesInEitherCaseWithADotBeforeEachDomainPart(ByVal ptno As String, ByVal email As String, ByVal ok As Boolean)
        Dim page As PageClient = PageClient.Loaded(ptno)
        page.Fields("txtNewEmail") = email
        page.PostBack("btnSave")
        Assert.Contains(If(ok, "ShowError('Info','Data saved successfully');", "ShowError('Warning','Not a valid email id');"), page.Response)
    End Sub
End Class
