Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' One change of a patient's billing details: the new values, the values as loaded (Old...),
    ''' the date the change counts from and the module that made it.
    ''' </summary>
    Public Class PatientBillingInfoChange
        ''' <summary>
        ''' PatientNo is both the number written into the history row and the key that the UPDATE in
        ''' SavePatBillingInfoChange matches. A number with no patient row makes that save fail and
        ''' roll back.
        ''' </summary>
        Public Property PatientNo As String
        Public Property Salutation As String
        Public Property PatientName As String
        Public Property Gender As String
        Public Property DOB As Date
        ''' <summary>
        ''' dDateFrom is stored only as pbd_datefrom in the history row; the patient record gets no
        ''' such value.
        ''' </summary>
        Public Property dDateFrom As Date
        ''' <summary>
        ''' The age parts are text. SavePatBillingInfoChange trims each one and stores a blank as no
        ''' value, so "" and " " both mean unknown.
        ''' </summary>
        Public Property YearAge As String
        Public Property MonthAge As String
        Public Property DayAge As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property Address3 As String
        Public Property Address4 As String
        Public Property Guradian As String
        Public Property OldSalutation As String
        Public Property OldPatientName As String
        Public Property OldGender As String
        Public Property OldYearAge As String
        Public Property OldMonthAge As String
        Public Property OldDayAge As String
        ''' <summary>
        ''' An OldDOB left at Date.MinValue, because it was never set, is saved as no value in the
        ''' history row.
        ''' </summary>
        Public Property OldDOB As Date
        Public Property OldAddress1 As String
        Public Property OldAddress2 As String
        Public Property OldAddress3 As String
        Public Property OldAddress4 As String
        Public Property OldGuradian As String
        Public Property cModule As String
        Public Property OldMobileNo As String
        Public Property NewMobileNo As String
        Public Property OldEmail As String
        Public Property NewEmail As String
    End Class
End Namespace
