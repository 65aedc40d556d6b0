' Looks up a patient by ID, shows the stored demographic and contact details beside editable
' copies, and saves a change record that holds both the old and the new values. On the first
' request Page_Load fills the salutation list. The load button runs LoadPatient, which resets the
' form through clear, converts the typed ID and copies the stored row into labels, hidden fields
' and inputs. Labels and hidden fields keep the values as loaded, so btnSave_ServerClick can send
' them as the old side while the edited inputs form the new side. ViewState("PatientNo") ties each
' save to the last full load, and both clear and a successful save reset it.
Imports System.Data
Imports System.Web
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Text.RegularExpressions

Public Class IP_PatientBillingInfoChange
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The salutation list is bound only on the first request, so on postbacks the page relies on
    ''' the list's retained items for LoadPatient and Save to select and read codes.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenFun As New GenFunction
        Try
            objGenFun.CheckSession()
            If Not IsPostBack Then
                Dim dt As DataTable = New DataTable
                Dim objReg As New RegistrationBLL
                dt = objReg.GetSalutationForRegistration("")
                cmbtitle.DataSource = dt
                cmbtitle.DataTextField = "SaAlias"
                cmbtitle.DataValueField = "SaCode"
                cmbtitle.DataBind()
            End If
        Catch ex As Exception
            ' Errors are logged, and the user is told that the page did not load.
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Load');", True)
        End Try
    End Sub

    ''' <summary>
    ''' clear runs before anything else, so a rejected ID, an empty lookup or a failure part way
    ''' through never leaves a previous patient's details on screen with a stale ViewState entry.
    ''' </summary>
    Sub LoadPatient()
        Dim objGenFun As New GenFunction
        Try
            Dim objpat As New PatientBLL
            Dim dt As New DataTable
            Dim strPatId As String = ""
            clear()
            ' An empty result means the input could not be turned into a patient ID, and the
            ' lookup stops with a warning.
            strPatId = objpat.PatientNumberConvert(txtPatient.Value)
            If strPatId.Length = 0 Then
                objGenFun.RunScript(Me, "ShowError('Warning','Invalid Patient ID');", True)

                Exit Sub
            End If
            ' The converted ID is written back into the box because Save compares the box with
            ' ViewState("PatientNo"); if the raw typed form stayed there, a valid load would still
            ' be refused at save time.
            txtPatient.Value = strPatId
            dt = objpat.GetPatientById(strPatId, "", "", "", "")
            ' With no row found, only the warning is shown, and ViewState stays Nothing from
            ' clear, so Save stays blocked.
            If dt.Rows.Count > 0 Then
                lblPatName.InnerText = dt.Rows(0)("PTC_PTNAME").ToString()
                lblGender.InnerText = dt.Rows(0)("gender").ToString()
                ' A null date of birth leaves the label empty, and Save then passes that empty
                ' text on as the old date.
                If Not IsDBNull(dt.Rows(0)("PTD_DOB")) Then
                    lblDOB.InnerHtml = objGenFun.GetDateString(dt.Rows(0)("PTD_DOB"), "dd/MM/yyyy")
                End If
                lblYearAge.InnerText = dt.Rows(0)("PTN_YEARAGE").ToString()
                lblMonthAge.InnerText = dt.Rows(0)("PTN_MONTHAGE").ToString()
                lblDayAge.InnerText = dt.Rows(0)("PTN_DAYAGE").ToString()
                Dim strAdd As String = ""
                strAdd = dt.Rows(0)("PTC_LOADD1").ToString()
                ' Blank parts are skipped, and a comma goes only between parts: "A","","C","D"
                ' gives "A,C,D" and "","B","C","D" gives "B,C,D".
                If dt.Rows(0)("PTC_LOADD2").ToString() <> "" Then
                    strAdd = strAdd & IIf(strAdd <> "", ",", "") & dt.Rows(0)("PTC_LOADD2").ToString()
                End If
                If dt.Rows(0)("PTC_LOADD3").ToString() <> "" Then
                    strAdd = strAdd & IIf(strAdd <> "", ",", "") & dt.Rows(0)("PTC_LOADD3").ToString()
                End If
                If dt.Rows(0)("PTC_LOADD4").ToString() <> "" Then
                    strAdd = strAdd & IIf(strAdd <> "", ",", "") & dt.Rows(0)("PTC_LOADD4").ToString()
                End If
                lblAddress.InnerText = strAdd
                lblMobile.InnerText = dt.Rows(0)("Ptc_mobile").ToString()
                hdnMobile.Value = dt.Rows(0)("Ptc_mobile").ToString()
                ' The new mobile and email inputs start with the current values, so fields the
                ' user leaves alone are saved unchanged as the new values.
                txtNewMobileNo.Value = dt.Rows(0)("Ptc_mobile").ToString()
                hdnsaCode.Value = dt.Rows(0)("SalutationCode").ToString()
                ' Both dropdowns must hold the stored code. A code missing from the list stops the
                ' load in the Catch, which clears the form again.
                cmbtitle.SelectedValue = dt.Rows(0)("SalutationCode").ToString()
                txtPtName.Value = dt.Rows(0)("PatientName").ToString()
                cmbGender.SelectedValue = dt.Rows(0)("PTC_SEX").ToString()
                hdnSex.Value = dt.Rows(0)("PTC_SEX").ToString()
                lblEmail.InnerText = dt.Rows(0)("ptc_Email").ToString()
                hdnEmail.Value = dt.Rows(0)("ptc_Email").ToString()
                txtNewEmail.Value = dt.Rows(0)("ptc_Email").ToString()

                If Not IsDBNull(dt.Rows(0)("PTD_DOB")) Then
                    txtDOB.Value = objGenFun.GetDateString(dt.Rows(0)("PTD_DOB"), "dd/MM/yyyy")
                End If
                ' Age comes from one of three sources: born today gives day 1 with year and month
                ' left empty by clear; another stored date gives the age computed by
                ' GetAgeDetails, and the boxes stay empty if it returns no rows; no date gives the
                ' stored age columns.
                If Not IsDBNull(dt.Rows(0)("PTD_DOB")) Then
                    Dim dtAge As DataTable = New DataTable
                    If dt.Rows(0)("PTD_DOB") = Date.Today Then
                        txtDay.Value = "1"
                    Else
                        Dim objBill As New BillingBLL
                        dtAge = objBill.GetAgeDetails(dt.Rows(0)("PTD_DOB"))
                        If dtAge.Rows.Count > 0 Then
                            txtYear.Value = dtAge.Rows(0)("YEARS").ToString
                            txtMonth.Value = dtAge.Rows(0)("MONTHS").ToString
                            txtDay.Value = dtAge.Rows(0)("DAYS").ToString
                        End If
                    End If
                Else
                    txtYear.Value = dt.Rows(0)("PTN_YEARAGE").ToString()
                    txtMonth.Value = dt.Rows(0)("PTN_MONTHAGE").ToString()
                    txtDay.Value = dt.Rows(0)("PTN_DAYAGE").ToString()
                End If

                ' The hidden copies keep the address lines as loaded and are sent as the old
                ' values, apart from the edited text boxes.
                hdnAddr1.Value = dt.Rows(0)("PTC_LOADD1").ToString()
                hdnAddr2.Value = dt.Rows(0)("PTC_LOADD2").ToString()
                hdnAddr3.Value = dt.Rows(0)("PTC_LOADD3").ToString()
                hdnAddr4.Value = dt.Rows(0)("PTC_LOADD4").ToString()
                txtAddr1.Value = dt.Rows(0)("PTC_LOADD1").ToString()
                txtAddr2.Value = dt.Rows(0)("PTC_LOADD2").ToString()
                txtAddr3.Value = dt.Rows(0)("PTC_LOADD3").ToString()
                txtAddr4.Value = dt.Rows(0)("PTC_LOADD4").ToString()
                txtGuardian.Value = dt.Rows(0)("ptc_guardian").ToString()
                lblguardian.InnerText = dt.Rows(0)("ptc_guardian").ToString()
                ' The effective-from date defaults to today on each load.
                txtFrom.Value = objGenFun.GetDateString(Date.Today, "dd/MM/yyyy")
                ' Save takes only the ID of the patient loaded in full.
                ViewState("PatientNo") = strPatId
            Else
                objGenFun.RunScript(Me, "ShowError('Warning','No details found');", True)
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Any exception here, for example a missing column, wipes whatever fields were already
            ' filled and resets ViewState, so a half-loaded form cannot be saved.
            clear()
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Load');", True)
        End Try

    End Sub

    Protected Sub btnLoad_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoad.ServerClick
        LoadPatient()
    End Sub

    ''' <summary>
    ''' Resets display labels, inputs and most hidden fields, and sets both dropdowns to their first
    ''' item; txtPatient is left alone, so the typed ID survives a failed load.
    ''' </summary>
    Sub clear()
        Dim objGenFun As New GenFunction
        Try
            lblPatName.InnerText = ""
            lblGender.InnerText = ""
            lblDOB.InnerText = ""
            lblAddress.InnerText = ""
            lblMobile.InnerText = ""
            lblYearAge.InnerText = ""
            lblMonthAge.InnerText = ""
            lblDayAge.InnerText = ""

            txtPtName.Value = ""
            cmbGender.SelectedIndex = 0
            cmbtitle.SelectedIndex = 0
            txtDOB.Value = ""
            txtYear.Value = ""
            txtMonth.Value = ""
            txtDay.Value = ""
            txtAddr1.Value = ""
            txtAddr2.Value = ""
            txtAddr3.Value = ""
            txtAddr4.Value = ""
            txtGuardian.Value = ""
            lblguardian.InnerText = ""
            hdnAddr1.Value = ""
            hdnAddr2.Value = ""
            hdnAddr3.Value = ""
            hdnAddr4.Value = ""
            hdnSex.Value = ""
            hdnsaCode.Value = ""
            ' The from date is reset to today rather than blanked, so it always holds a date in
            ' dd/MM/yyyy form.
            txtFrom.Value = objGenFun.GetDateString(Date.Today, "dd/MM/yyyy")
            txtNewMobileNo.Value = ""
            txtNewEmail.Value = ""
            lblEmail.InnerText = ""
            ViewState("PatientNo") = Nothing
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: ID present, ID matches the loaded patient, date of birth, from
    ''' date, then email. Each failure shows a warning, focuses the field and returns before
    ''' anything is saved.
    ''' </summary>
    Protected Sub btnSave_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.ServerClick
        Dim objGenFun As New GenFunction
        Try
            Dim objBillBLL As New BillingBLL
            Dim objchange As New Cylaza.Mediware.CAS.Core.PatientBillingInfoChange
            Dim strRes As String = ""
            ' The ID must be the one the fields were loaded for, so that an ID typed after the
            ' load is not saved with another patient's details.
            If txtPatient.Value.Trim = "" Then
                objGenFun.RunScript(Me, "ShowError('Warning','Enter Patient ID');", True)
                txtPatient.Focus()
                Exit Sub
            End If
            ' When no patient has been loaded, ViewState holds Nothing, and any non-blank ID
            ' differs from it, so this check also catches a save with no prior load.
            If txtPatient.Value <> ViewState("PatientNo") Then
                objGenFun.RunScript(Me, "ShowError('Warning','Load the patient before saving');", True)
                txtPatient.Focus()
                Exit Sub
            End If
            With objchange
                .PatientNo = txtPatient.Value
                .Salutation = cmbtitle.SelectedValue
                ' Single quotes are removed from the name, addresses, guardian and emails;
                ' addresses and guardian are also uppercased on both old and new sides, so an
                ' unchanged line gives identical old and new strings.
                .PatientName = txtPtName.Value.Replace("'", "")
                .Gender = cmbGender.SelectedValue
                If objGenFun.ConvertToDate(txtDOB.Value, .DOB, "dd/MM/yyyy") = False Then
                    objGenFun.RunScript(Me, "ShowError('Warning','Invalid Date of Birth');", True)
                    txtDOB.Focus()
                    Exit Sub
                End If
                If objGenFun.ConvertToDate(txtFrom.Value, .dDateFrom, "dd/MM/yyyy") = False Then
                    objGenFun.RunScript(Me, "ShowError('Warning','Invalid Date');", True)
                    txtFrom.Focus()
                    Exit Sub
                End If
                ' Age parts are passed as the raw text of the boxes, with no numeric check here.
                .YearAge = txtYear.Value
                .MonthAge = txtMonth.Value
                .DayAge = txtDay.Value
                .Address1 = txtAddr1.Value.Replace("'", "").ToUpper()
                .Address2 = txtAddr2.Value.Replace("'", "").ToUpper()
                .Address3 = txtAddr3.Value.Replace("'", "").ToUpper()
                .Address4 = txtAddr4.Value.Replace("'", "").ToUpper()
                .Guradian = txtGuardian.Value.Replace("'", "").ToUpper()


                ' Old values come from the hidden fields and labels filled at load time, not from
                ' a fresh database read.
                .OldSalutation = hdnsaCode.Value
                .OldPatientName = lblPatName.InnerText.Replace("'", "")
                .OldGender = hdnSex.Value
                .OldYearAge = lblYearAge.InnerText
                .OldMonthAge = lblMonthAge.InnerText
                .OldDayAge = lblDayAge.InnerText
                ' The result is ignored, so an empty or unparsable label, as after a null date of
                ' birth, does not stop the save.
                objGenFun.ConvertToDate(lblDOB.InnerText, .OldDOB, "dd/MM/yyyy")
                .OldAddress1 = hdnAddr1.Value.Replace("'", "").ToUpper()
                .OldAddress2 = hdnAddr2.Value.Replace("'", "").ToUpper()
                .OldAddress3 = hdnAddr3.Value.Replace("'", "").ToUpper()
                .OldAddress4 = hdnAddr4.Value.Replace("'", "").ToUpper()
                .OldGuradian = lblguardian.InnerText.Replace("'", "").ToUpper()

                ' Request(...) searches the query string, form, cookies and server variables; an
                ' absent or empty CModule gives Len of 0, and the module code falls back to "IP".
                If Len(Request("CModule")) > 0 Then
                    .cModule = Request("CModule")
                Else
                    .cModule = "IP"
                End If

                .OldMobileNo = hdnMobile.Value
                ' The mobile number is sent without validation. The email is checked only when
                ' non-blank, so clearing it is accepted.
                .NewMobileNo = txtNewMobileNo.Value
                .OldEmail = hdnEmail.Value.Replace("'", "")
                If txtNewEmail.Value.Trim <> "" Then
                    If IsEmail(txtNewEmail.Value) = False Then
                        objGenFun.RunScript(Me, "ShowError('Warning','Not a valid email id');", True)
                        txtNewEmail.Focus()
                        Exit Sub
                    End If
                End If
                .NewEmail = txtNewEmail.Value.Replace("'", "")

                strRes = objBillBLL.SavePatBillingInfoChange(objchange)
            End With
            ' Only the exact string "true" counts as success; any other result, including "True",
            ' keeps the form filled so the user can try again.
            If strRes = "true" Then
                objGenFun.RunScript(Me, "ShowError('Info','Data saved successfully');", True)
                ' After a successful save, clear resets ViewState and the ID box is emptied, so a
                ' further save needs a fresh load.
                clear()
                txtPatient.Value = ""
                txtPatient.Focus()
            Else
                objGenFun.RunScript(Me, "ShowError('Error','Failed to Save');", True)
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Save');", True)
        End Try
    End Sub

    Public Function IsEmail(ByVal email As String) As Boolean
        ' Letters pass in either case, dots are literal and the last domain part is two or more
        ' letters. Static keeps it per page instance, and each request gets a new page.
        Static emailExpression As Regex = New Regex("^[_a-z0-9-]+(\.[a-z0-9-]+)*@[a-z0-9-]+(\.[a-z0-9-]+)*(\.[a-z]{2,})$", RegexOptions.IgnoreCase)
        ' The only caller passes non-blank text; IsMatch throws on Nothing.
        Return emailExpression.IsMatch(email)
    End Function
End Class
