' Colors newly added rows in the four transaction grids according to the event text each row
' carries. One RowsAdded handler serves all four grids. It reads the event name from the top row
' and picks a background either from the shared ColorList palette or, for accepted card events
' when IndividualColor is on, from the card-type palette held in CardTypeColor and
' CardTypeColorTag. ColorList must be filled before rows arrive, or rows keep the grid's default
' style. Errors are logged rather than raised, so adding a row never fails because of its color.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Math
Imports GetLastInputTime.clsUserInput
Imports CPTagResource.TagResource

Partial Public Class frmMain

    ''' <summary>
    ''' sender is taken as Object and its Rows are reached by late binding, so the same code works
    ''' for whichever of the four grids raised the event. The style change always targets row 0, the
    ''' top row of that grid.
    ''' </summary>
    Private Sub CellFormatting(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvMain_Trans_All.RowsAdded, dgvMain_Trans_Door.RowsAdded, dgvMain_Trans_System.RowsAdded, dgvMain_Trans_Alert.RowsAdded
        Try
            With sender
                ' An empty palette skips coloring entirely. The palette indices used below run
                ' from 0 to 3.
                If ColorList.Count > 0 Then
                    'change individual color if valid/invalid
                    Select Case .Rows(0).Cells(7).Value
                        Case "Valid In"
                            ' Palette slots as used here: 0 for refusals, alarms and power or
                            ' reader faults; 1 for push button, unchecked-database entries and
                            ' expired cards; 2 for card administration, security mode, read errors
                            ' and anything unlisted; 3 for accepted entries when per-card-type
                            ' coloring is off.
                            If IndividualColor = False Then
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(3))
                            Else
                                ' With IndividualColor on, the column 2 value of the added row
                                ' goes through GetCardType, and that type's position in
                                ' CardTypeColorTag selects the color name at the same position in
                                ' CardTypeColor. For example, a type found at index 1 of the tag
                                ' list takes CardTypeColor item 1. A type missing from the tag
                                ' list gives index -1, the lookup throws, and the Catch logs it
                                ' while the row stays uncolored.
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(CardTypeColor.Item(CardTypeColorTag.IndexOf(GetCardType(sender.Rows(e.RowIndex).Cells(2).Value))))
                            End If
                        Case "Valid Out"
                            If IndividualColor = False Then
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(3))
                            Else
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(CardTypeColor.Item(CardTypeColorTag.IndexOf(GetCardType(sender.Rows(e.RowIndex).Cells(2).Value))))
                            End If
                        Case "Invalid In"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Invalid Out"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Valid Pin"
                            If IndividualColor = False Then
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(3))
                            Else
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(CardTypeColor.Item(CardTypeColorTag.IndexOf(GetCardType(sender.Rows(e.RowIndex).Cells(2).Value))))
                            End If
                        Case "Invalid Pin"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Door Force Open Alarm"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Door Left Open Alarm"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Push Button"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(1))
                        Case "Buffer Overwrite"
                            ' System events such as buffer overwrite, reset and cold start use a
                            ' fixed blue instead of a palette slot.
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.Blue
                        Case "Add Card"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                        Case "Delete Card"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                        Case "Reset"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.Blue
                        Case "Cold Start"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.Blue
                        Case "Wrong Time Zone"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Antipassback Error"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Wrong Customer Code"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Error Read"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                        Case "Duress Alarm"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Zone Alarm"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Security On"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                        Case "Security Off"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                        Case "Default"
                            If IndividualColor = False Then
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(3))
                            Else
                                sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(CardTypeColor.Item(CardTypeColorTag.IndexOf(GetCardType(sender.Rows(e.RowIndex).Cells(2).Value))))
                            End If
                        Case "AC Fail"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "AC Back"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Reader Down"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case "Card DB Checking Off - Valid In"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(1))
                        Case "Card DB Checking Off - Valid Out"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(1))
                        Case "Card Expired"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(1))
                        Case "Data Corrupted"
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(0))
                        Case Else
                            'default
                            sender.Rows(0).DefaultCellStyle.BackColor = Color.FromName(ColorList.Item(2))
                    End Select
                End If
            End With
            ' DoEvents processes pending window messages, such as repaints, before the handler
            ' returns, so the grid can redraw between rows added in a burst. It also means other
            ' queued events may run inside this handler.
            Application.DoEvents()
        Catch ex As Exception
            ' The message is prefixed with the form and handler name so log entries can be traced
            ' back here. The exception is not rethrown.
            LOG.WriteErrLog(ErrorLog.enuErrorType.ERR_GENERAL, "frmMain - CellFormatting : " & ex.Message)
        End Try
    End Sub

End Class
