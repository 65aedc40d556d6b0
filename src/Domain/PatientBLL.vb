Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Patients as registration stores them.
    ''' </summary>
    Public Class PatientBLL

        ''' <summary>
        ''' The typed ID in the form in which patients are stored: trimmed and upper-case. "" when
        ''' nothing is left or when it holds anything but letters, digits, '/' and '-'.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal strPatId As String) As String
            Dim strId As String = strPatId.Trim().ToUpperInvariant()
            If Not Regex.IsMatch(strId, "^[A-Z0-9/-]+$") Then
                Return ""
            End If
            Return strId
        End Function

        ''' <summary>
        ''' The patient's one row, or no row. The four other arguments are blank in this page's call.
        ''' </summary>
        Public Function GetPatientById(ByVal strPatId As String, ByVal strPara1 As String, ByVal strPara2 As String, ByVal strPara3 As String, ByVal strPara4 As String) As DataTable
            Return GetDataTable("SELECT COALESCE(s.sa_alias || ' ', '') || p.ptc_name AS ""PTC_PTNAME"", " &
                "CASE p.ptc_sex WHEN 'M' THEN 'Male' WHEN 'F' THEN 'Female' WHEN 'T' THEN 'Transgender' WHEN 'O' THEN 'Others' END AS ""gender"", " &
                "p.ptd_dob AS ""PTD_DOB"", p.ptn_yearage AS ""PTN_YEARAGE"", p.ptn_monthage AS ""PTN_MONTHAGE"", p.ptn_dayage AS ""PTN_DAYAGE"", " &
                "p.ptc_loadd1 AS ""PTC_LOADD1"", p.ptc_loadd2 AS ""PTC_LOADD2"", p.ptc_loadd3 AS ""PTC_LOADD3"", p.ptc_loadd4 AS ""PTC_LOADD4"", " &
                "p.ptc_mobile AS ""Ptc_mobile"", p.ptc_sacode AS ""SalutationCode"", p.ptc_name AS ""PatientName"", p.ptc_sex AS ""PTC_SEX"", " &
                "p.ptc_email AS ""ptc_Email"", p.ptc_guardian AS ""ptc_guardian"" " &
                "FROM patient p LEFT JOIN salutation s ON s.sa_code = p.ptc_sacode WHERE p.ptc_ptno = @ptno",
                New NpgsqlParameter("ptno", strPatId))
        End Function
    End Class
End Namespace
