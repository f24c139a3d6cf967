Namespace Cylaza.Mediware.CAS.Core

    Public Class InPatientBLL

        ''' <summary>The admission with its patient (age today), doctor, nursing station, room and bed.</summary>
        Public Function GetInPatientInfo(ByVal ipNo As String) As DataTable
            ' An unknown ipNo gives an empty table, and the loop below then does nothing.
            Dim dt As DataTable = Query("SELECT a.AdmitDate, p.Gender, p.BirthDate, p.PatientName, a.NursingStation, a.BedNo, a.RoomType, a.BedCode, " &
                                        "a.Room AS RMC_DESC, a.DoctorName FROM Admission a JOIN Patient p ON p.PatientNo = a.PatientNo WHERE a.IpNo = @p0", ipNo)
            ' The age columns are added after the query and stay DBNull for a patient with no
            ' birth date.
            dt.Columns.Add("YearAge", GetType(Integer))
            dt.Columns.Add("MonthAge", GetType(Integer))
            dt.Columns.Add("DayAge", GetType(Integer))
            Dim today As Date = Date.Today
            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row("BirthDate")) Then
                    ' BirthDate must be yyyy-MM-dd text, and any other form throws.
                    Dim born As Date = Date.ParseExact(row("BirthDate"), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                    ' Whole months are counted, less one when this month's day is before the
                    ' birthday. For example, born on the 15th and today the 10th, two calendar
                    ' months and forty years later: 482 - 1 = 481, which gives 40 years and 1
                    ' month.
                    Dim months As Integer = (today.Year - born.Year) * 12 + today.Month - born.Month
                    If today.Day < born.Day Then months -= 1
                    row("YearAge") = months \ 12
                    row("MonthAge") = months Mod 12
                    ' The days since the last monthly anniversary: the 15th of last month to the
                    ' 10th is 25 days.
                    row("DayAge") = (today - born.AddMonths(months)).Days
                End If
            Next
            Return dt
        End Function

    End Class

End Namespace
