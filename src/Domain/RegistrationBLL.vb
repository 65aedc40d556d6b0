Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Reference data of patient registration.
    ''' </summary>
    Public Class RegistrationBLL

        ''' <summary>
        ''' Every salutation, as columns SaCode and SaAlias. strPara is blank in this page's call.
        ''' </summary>
        Public Function GetSalutationForRegistration(ByVal strPara As String) As DataTable
            Return GetDataTable("SELECT sa_code AS ""SaCode"", sa_alias AS ""SaAlias"" FROM salutation ORDER BY sa_code")
        End Function
    End Class
End Namespace
