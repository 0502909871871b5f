''' <summary>
''' Test data in the VelraVik database behind the SQL Server stand-in (127.0.0.1), through the
''' same clsDatabase the forms use.
''' </summary>
Public Module Db

    Public Const Server As String = "127.0.0.1"

    Public Sub Exec(ByVal ParamArray sql() As String)
        For Each s In sql
            Dim d As New clsDB.clsDatabase With {.DBServer = Server}
            If Not d.ExecuteSQLCommand(s) Then Throw New Exception("SQL failed: " & s)
        Next
    End Sub

    ''' <summary>Rows of a query, each split into trimmed columns.</summary>
    Public Function Rows(ByVal sql As String) As List(Of String())
        Dim d As New clsDB.clsDatabase With {.DBServer = Server}
        Dim a As New ArrayList
        If Not d.ExecuteSQLQuery(sql, a) Then Throw New Exception("SQL failed: " & sql)
        ' Each row comes back as "c1|c2|...|", so the last "|" ends the last column.
        Return a.Cast(Of String)().Select(Function(r) r.Substring(0, r.Length - 1).Split("|"c).Select(Function(c) c.Trim).ToArray()).ToList()
    End Function

    Public Function Value(ByVal sql As String) As String
        Dim r = Rows(sql)
        Return If(r.Count = 0, Nothing, r(0)(0))
    End Function

    Public Function Today(Optional ByVal days As Integer = 0) As String
        Return Date.Now.Date.AddDays(days).ToString("yyyyMMdd")
    End Function

    Public Sub AddPerson(ByVal staffNo As String, ByVal name As String)
        Exec("DELETE FROM Personnel WHERE StaffNo = '" & staffNo & "'",
             "INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('" & staffNo & "', '" & name & "', '', '', '')")
    End Sub

    Public Sub AddCard(ByVal cardNo As String, ByVal staffNo As String, ByVal cardType As String, ByVal expiry As String, Optional ByVal pin As String = "0000", Optional ByVal accTag As String = "")
        Exec("DELETE FROM Cards WHERE CardNo = '" & cardNo & "'",
             "INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, TmpCardNo) VALUES ('" &
             cardNo & "', '" & staffNo & "', '" & pin & "', '" & Today() & "', '" & expiry & "', '" & accTag & "', '" & cardType & "', '')")
    End Sub

    '''<summary>Removes every row the tests add (their keys start with Q15 or 9915).</summary>
    Public Sub Cleanup()
        Exec("DELETE FROM Cards WHERE CardNo LIKE '9915%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q15%'",
             "DELETE FROM CardType WHERE CardType LIKE 'Q15%'", "DELETE FROM CardLocation WHERE CardNo LIKE '9915%'",
             "DELETE FROM TransRecord WHERE TransData LIKE '9915%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q15%'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q15%'", "DELETE FROM Accessibility WHERE AccTag LIKE 'Q15%'",
             "DELETE FROM TempCard WHERE CardNo LIKE '9915%'", "DELETE FROM ExtCardExpDateHist WHERE CardNo LIKE '9915%'",
             "DELETE FROM AuditTrail WHERE SystemUser = 'q15user'")
    End Sub

End Module
