Imports System.Data.OleDb

Namespace BrateNo
Partial Public Class BirthCopiesReport

    ''' <summary>
    ''' The certified copies printed of birth records (security paper prints of type 1, whose item is
    ''' the birth record) in the criteria's record dates, document numbers and serial numbers, with
    ''' who they were issued to and by.
    ''' </summary>
    Private Function GetReportData() As List(Of ReportData)
        ' Loads the printed birth copies for the report and renders its criteria as header text.
        ' GetReportData starts from a fixed join and appends one condition and one positional
        ' parameter for each filled criterion. GetCriteria reports the same six criteria in the
        ' same start and end pairs. The inner joins drop prints whose birth record or document row
        ' is missing. The left join to Users keeps prints with no matching issuer, whose IssuedBy
        ' then reads as empty.
        Dim sql As String = "SELECT SPP.SerialNumber, DOC.DocNumber, BD.FirstName, BD.MiddleName, BD.LastName, BD.Suffix, BD.BirthDate, " &
                            "SPP.IssuedTo, SPP.Relationship, SPP.PrintDateTime, SPP.Void, SPP.VoidReason, U.FullName " &
                            "FROM SecurityPaperPrints SPP " &
                            "INNER JOIN BirthAndDeath BD ON BD.BirthDeathID = SPP.ItemID " &
                            "INNER JOIN Documents DOC ON DOC.DocID = BD.DocID " &
                            "LEFT JOIN Users U ON U.UserID = SPP.IssuedByID " &
                            "WHERE SPP.TypeID = 1 AND BD.RecordType = 'Birth'"
        Dim rows As New List(Of ReportData)
        ' OleDb binds parameters by position, not by name, so each condition appends its "?" and
        ' adds its value in the same step to keep the order aligned.
        Using cmd As New OleDbCommand()
            cmd.Connection = SharedConnection
            If StartDate.HasValue Then
                sql &= " AND DOC.RecordDateTime >= ?"
                ' The start bound drops the time of day, so the whole first day is included.
                cmd.Parameters.AddWithValue("@StartDate", StartDate.Value.Date)
            End If
            If EndDate.HasValue Then
                ' The end bound is exclusive at the next midnight, so an EndDate of 1/31 becomes
                ' "< 2/1 00:00" and takes every time on 1/31.
                sql &= " AND DOC.RecordDateTime < ?"
                cmd.Parameters.AddWithValue("@EndDate", EndDate.Value.Date.AddDays(1))
            End If
            ' A blank or whitespace-only bound is ignored. The others are trimmed and inclusive,
            ' like the serial bounds below.
            If Not String.IsNullOrWhiteSpace(StartDocNumber) Then
                sql &= " AND DOC.DocNumber >= ?"
                cmd.Parameters.AddWithValue("@StartDocNumber", StartDocNumber.Trim())
            End If
            If Not String.IsNullOrWhiteSpace(EndDocNumber) Then
                sql &= " AND DOC.DocNumber <= ?"
                cmd.Parameters.AddWithValue("@EndDocNumber", EndDocNumber.Trim())
            End If
            If Not String.IsNullOrWhiteSpace(StartSerial) Then
                sql &= " AND SPP.SerialNumber >= ?"
                cmd.Parameters.AddWithValue("@StartSerial", StartSerial.Trim())
            End If
            If Not String.IsNullOrWhiteSpace(EndSerial) Then
                sql &= " AND SPP.SerialNumber <= ?"
                cmd.Parameters.AddWithValue("@EndSerial", EndSerial.Trim())
            End If
            ' ORDER BY is appended only after every filter, because the WHERE conditions must come
            ' before it.
            cmd.CommandText = sql & " ORDER BY SPP.SerialNumber, SPP.PrintDateTime"
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    ' Blank name parts are skipped, so "Ann", "", "Lee", "" gives "Ann Lee" with
                    ' single spaces.
                    Dim name As String = String.Join(" ", {rdr("FirstName") & "", rdr("MiddleName") & "", rdr("LastName") & "", rdr("Suffix") & ""}.Where(Function(part) part.Trim() <> ""))
                    ' Null text columns become "" through the & "" concatenation. Dates that are
                    ' not dates and a null Void become Nothing.
                    rows.Add(New ReportData With {
                        .SerialNumber = rdr("SerialNumber") & "",
                        .DocNumber = rdr("DocNumber") & "",
                        .Name = name,
                        .BirthDate = If(IsDate(rdr("BirthDate")), CDate(rdr("BirthDate")), CType(Nothing, Date?)),
                        .IssuedTo = rdr("IssuedTo") & "",
                        .Relationship = rdr("Relationship") & "",
                        .PrintDateTime = If(IsDate(rdr("PrintDateTime")), CDate(rdr("PrintDateTime")), CType(Nothing, Date?)),
                        .Void = If(IsDBNull(rdr("Void")), CType(Nothing, Boolean?), CBool(rdr("Void"))),
                        .VoidReason = rdr("VoidReason") & "",
                        .IssuedBy = rdr("FullName") & ""})
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>
    ''' The criteria as the report's header shows them, e.g. "Record Date: 1/1/2024 - 1/31/2024".
    ''' </summary>
    Private Function GetCriteria() As String
        Dim parts As New List(Of String)
        If StartDate.HasValue OrElse EndDate.HasValue Then
            ' A missing end shows as N/A, e.g. "Record Date: 1/1/2024 - N/A".
            parts.Add(String.Format("Record Date: {0} - {1}", If(StartDate.HasValue, StartDate.Value.ToShortDateString(), "N/A"), If(EndDate.HasValue, EndDate.Value.ToShortDateString(), "N/A")))
        End If
        If Not String.IsNullOrWhiteSpace(StartDocNumber) OrElse Not String.IsNullOrWhiteSpace(EndDocNumber) Then
            parts.Add(String.Format("Document Number: {0} - {1}", If(String.IsNullOrWhiteSpace(StartDocNumber), "N/A", StartDocNumber.Trim()), If(String.IsNullOrWhiteSpace(EndDocNumber), "N/A", EndDocNumber.Trim())))
        End If
        If Not String.IsNullOrWhiteSpace(StartSerial) OrElse Not String.IsNullOrWhiteSpace(EndSerial) Then
            parts.Add(String.Format("Serial Number: {0} - {1}", If(String.IsNullOrWhiteSpace(StartSerial), "N/A", StartSerial.Trim()), If(String.IsNullOrWhiteSpace(EndSerial), "N/A", EndSerial.Trim())))
        End If
        ' Returns an empty string when no criterion is set.
        Return String.Join("; ", parts)
    End Function

End Class
End Namespace
