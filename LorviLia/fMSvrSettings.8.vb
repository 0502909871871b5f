' Checks whether a card's access group opens any reader of controller type 04, 07 or 0A, and
' removes a card from the readers by queuing one delete command per reader unit. Both methods read
' the database through MSvr2.DBQuery. The delete path shares MSvr2.CommandQ with other threads, so
' it enqueues under a Monitor lock.
Imports LorviLia.ServerConfig.ConfigMain
Imports ServerConfig
Imports System.Threading

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    Private Function CardGotLiftAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        ' Single quotes in the card number and access tag are doubled before they are placed in
        ' the SQL text. Rows with SetNo '02' are left out.
        Dim DbQuery As String = "SELECT Reader.UnitNo " & _
                                "FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag " & _
                                "INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag " & _
                                "WHERE Cards.CardNo = '" + Replace(CardNo, "'", "''") + "' AND (Reader.ControllerType = '04' OR Reader.ControllerType = '07' OR Reader.ControllerType = '0A') " & _
                                "AND Accessibility.AccTag = '" + Replace(Accessibility, "'", "''") + "' AND Accessibility.SetNo <> '02'"
        Dim RS As New ArrayList
        ' Stays False when the query fails or returns no rows.
        CardGotLiftAccess = False
        If MSvr2.DBQuery(DbQuery, RS) Then
            If RS.Count > 0 Then CardGotLiftAccess = True
        End If
    End Function

    Private Sub DeleteCardFromSystem(ByVal CardNo As String)
        Dim DbQuery As String = "SELECT ReaderTag, UnitNo FROM Reader ORDER BY UnitNo"
        Dim RS As New ArrayList, MsgStr As String = ""
        If MSvr2.DBQuery(DbQuery, RS) Then
            If MSvr2.CardFormat = "1" Then
                ' With CardFormat "1", the number is converted by MSvr2 and left-padded with zeros
                ' to six characters.
                CardNo = MSvr2.ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i As Integer = 0 To RS.Count - 1
                ' Each row is a "|"-joined string with UnitNo in field 1. For example, unit "03"
                ' and card "0000FF" give "1,03CCD0000FF".
                Dim TokenData() As String = RS.Item(i).ToString.Split("|"c)
                Dim UnitNo As String = TokenData(1)
                MsgStr = "1," + UnitNo + "CCD" + CardNo

                Try
                    Monitor.Enter(MSvr2.CommandQ)
                    MSvr2.CommandQ.Enqueue(MsgStr)
                Catch ex As Exception
                    MLog.WriteLog(2, "<MSvr2 : DeleteCardFromSystem> Error : " + ex.Message)
                Finally
                    Monitor.Exit(MSvr2.CommandQ)
                End Try
                ' The call blocks for about 100 ms per reader row.
                Threading.Thread.Sleep(100)
            Next
        End If
    End Sub


End Class
