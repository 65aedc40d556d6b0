Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Billing: the patient's age and changes of the patient's billing details.
    ''' </summary>
    Public Class BillingBLL

        ''' <summary>
        ''' One row with YEARS, MONTHS and DAYS: the age on today's date, computed by the database.
        ''' </summary>
        Public Function GetAgeDetails(ByVal dtDOB As Date) As DataTable
            ' PostgreSQL's age() gives the span from @dob to current_date, which is the database
            ' server's date, as years, months and days. date_part splits that span into its
            ' fields, and ::integer turns its double result into whole numbers. For example,
            ' 20/05/1990 seen on 25/06 thirty-four years later gives 34, 1 and 5. The quoted
            ' aliases keep the upper-case names YEARS, MONTHS and DAYS that callers read.
            Return GetDataTable("SELECT date_part('year', a)::integer AS ""YEARS"", date_part('month', a)::integer AS ""MONTHS"", " &
                "date_part('day', a)::integer AS ""DAYS"" FROM age(current_date, @dob::date) AS a",
                New NpgsqlParameter("dob", dtDOB))
        End Function

        ''' <summary>
        ''' In one transaction, writes the history row with the old and the new values and puts the
        ''' new values on the patient's record. Returns "true" once committed, otherwise the error's
        ''' text. Blank ages, and an old birth date that was left unset, are stored as no value.
        ''' </summary>
        Public Function SavePatBillingInfoChange(ByVal objChange As PatientBillingInfoChange) As String
            ' Every failure, whether opening the connection, either statement or the missing
            ' patient below, is turned into the returned message instead of an exception. Callers
            ' must compare the result with "true".
            Try
                ' The command is enlisted in trn, so the insert and the update take effect
                ' together or not at all.
                Using con As NpgsqlConnection = OpenConnection(), trn As NpgsqlTransaction = con.BeginTransaction(), cmd As New NpgsqlCommand("", con, trn)
                    With objChange
                        ' The parameters are added once, and both SQL statements below read them
                        ' by name. Renaming one means changing both texts.
                        cmd.Parameters.AddWithValue("ptno", .PatientNo)
                        cmd.Parameters.AddWithValue("sacode", .Salutation)
                        cmd.Parameters.AddWithValue("name", .PatientName)
                        cmd.Parameters.AddWithValue("sex", .Gender)
                        cmd.Parameters.AddWithValue("dob", .DOB)
                        cmd.Parameters.AddWithValue("yearage", .YearAge)
                        cmd.Parameters.AddWithValue("monthage", .MonthAge)
                        cmd.Parameters.AddWithValue("dayage", .DayAge)
                        cmd.Parameters.AddWithValue("addr1", .Address1)
                        cmd.Parameters.AddWithValue("addr2", .Address2)
                        cmd.Parameters.AddWithValue("addr3", .Address3)
                        cmd.Parameters.AddWithValue("addr4", .Address4)
                        cmd.Parameters.AddWithValue("guardian", .Guradian)
                        cmd.Parameters.AddWithValue("mobile", .NewMobileNo)
                        cmd.Parameters.AddWithValue("email", .NewEmail)
                        cmd.Parameters.AddWithValue("oldsacode", .OldSalutation)
                        cmd.Parameters.AddWithValue("oldname", .OldPatientName)
                        cmd.Parameters.AddWithValue("oldsex", .OldGender)
                        ' A Date cannot be Nothing, so MinValue marks an unset old birth date. It
                        ' goes in as DBNull, so pbd_olddob is null rather than the year 1. CObj
                        ' gives both branches of If the type Object.
                        cmd.Parameters.AddWithValue("olddob", If(.OldDOB = Date.MinValue, DBNull.Value, CObj(.OldDOB)))
                        cmd.Parameters.AddWithValue("oldyearage", .OldYearAge)
                        cmd.Parameters.AddWithValue("oldmonthage", .OldMonthAge)
                        cmd.Parameters.AddWithValue("olddayage", .OldDayAge)
                        cmd.Parameters.AddWithValue("oldaddr1", .OldAddress1)
                        cmd.Parameters.AddWithValue("oldaddr2", .OldAddress2)
                        cmd.Parameters.AddWithValue("oldaddr3", .OldAddress3)
                        cmd.Parameters.AddWithValue("oldaddr4", .OldAddress4)
                        cmd.Parameters.AddWithValue("oldguardian", .OldGuradian)
                        cmd.Parameters.AddWithValue("oldmobile", .OldMobileNo)
                        cmd.Parameters.AddWithValue("oldemail", .OldEmail)
                        cmd.Parameters.AddWithValue("datefrom", .dDateFrom)
                        cmd.Parameters.AddWithValue("module", .cModule)
                    End With
                    ' The history row is written first and pairs each old value with its new one.
                    ' NULLIF(trim(x), '')::integer turns "" or " " into null and "12" into 12.
                    ' pbd_savedon takes the database clock through now().
                    cmd.CommandText = "INSERT INTO patient_billing_info_change (pbc_ptno, pbc_oldsacode, pbc_newsacode, pbc_oldname, pbc_newname, " &
                        "pbc_oldsex, pbc_newsex, pbd_olddob, pbd_newdob, pbn_oldyearage, pbn_newyearage, pbn_oldmonthage, pbn_newmonthage, " &
                        "pbn_olddayage, pbn_newdayage, pbc_oldaddr1, pbc_newaddr1, pbc_oldaddr2, pbc_newaddr2, pbc_oldaddr3, pbc_newaddr3, " &
                        "pbc_oldaddr4, pbc_newaddr4, pbc_oldguardian, pbc_newguardian, pbc_oldmobile, pbc_newmobile, pbc_oldemail, pbc_newemail, " &
                        "pbd_datefrom, pbc_module, pbd_savedon) VALUES (@ptno, @oldsacode, @sacode, @oldname, @name, @oldsex, @sex, @olddob, @dob, " &
                        "NULLIF(trim(@oldyearage), '')::integer, NULLIF(trim(@yearage), '')::integer, NULLIF(trim(@oldmonthage), '')::integer, " &
                        "NULLIF(trim(@monthage), '')::integer, NULLIF(trim(@olddayage), '')::integer, NULLIF(trim(@dayage), '')::integer, " &
                        "@oldaddr1, @addr1, @oldaddr2, @addr2, @oldaddr3, @addr3, @oldaddr4, @addr4, @oldguardian, @guardian, " &
                        "@oldmobile, @mobile, @oldemail, @email, @datefrom, @module, now())"
                    cmd.ExecuteNonQuery()
                    ' The update writes only the new values; the Old... values serve the history
                    ' row alone. The age columns use the same blank-to-null rule as the insert.
                    cmd.CommandText = "UPDATE patient SET ptc_sacode = @sacode, ptc_name = @name, ptc_sex = @sex, ptd_dob = @dob, " &
                        "ptn_yearage = NULLIF(trim(@yearage), '')::integer, ptn_monthage = NULLIF(trim(@monthage), '')::integer, " &
                        "ptn_dayage = NULLIF(trim(@dayage), '')::integer, ptc_loadd1 = @addr1, ptc_loadd2 = @addr2, ptc_loadd3 = @addr3, " &
                        "ptc_loadd4 = @addr4, ptc_guardian = @guardian, ptc_mobile = @mobile, ptc_email = @email WHERE ptc_ptno = @ptno"
                    ' Zero updated rows means no patient has this number. The throw skips Commit,
                    ' so the history row inserted above is rolled back when trn is disposed, and
                    ' only the message is returned.
                    If cmd.ExecuteNonQuery() = 0 Then
                        Throw New ApplicationException("No patient with the number " & objChange.PatientNo)
                    End If
                    ' Commit is reached only after both statements have run and the update has
                    ' found its patient.
                    trn.Commit()
                End Using
                Return "true"
            Catch ex As Exception
                ' A transaction that was not committed is rolled back when it is disposed.
                Return ex.Message
            End Try
        End Function
    End Class
End Namespace
