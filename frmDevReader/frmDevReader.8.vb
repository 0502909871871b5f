' Checks for existing floor-zone and lift-accessibility tags, clears a lift's access records when
' its reader type changes, maps controller codes to model tags and categories, and runs the
' four-box IP address entry. Each database helper opens its own clsDB connection on DBPath and
' builds SQL with single quotes doubled. Each reports a failure by message box or log and closes
' the connection in Finally. GetTSInfo caches terminal-server rows in the parallel lists aTSValue
' and aIPValue, and LoadIPAddress, IsTSExist and GetLAN_TCPTag read only those lists, so GetTSInfo
' must run first for them to see current rows. The IP boxes check ranges on every text change,
' while their KeyPress handlers filter keys and move focus between octets.
Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form


#Region "LiftAccessibility"

    Private Function IsFZExisted(ByVal strFlrZoneTag As String) As Boolean
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        ' Doubling quotes keeps a tag such as O'Hara a single literal ('O''Hara') instead of
        ' ending the string early.
        Dim SQL As String = "SELECT FlrZoneTag FROM FlrZone WHERE FlrZoneTag = '" & Replace(strFlrZoneTag, "'", "''") & "'"
        Dim aData As New ArrayList
        Try
            ' A failed query returns the Boolean default False through Exit Function, so callers
            ' cannot tell a failed query from a missing tag.
            If db.ExecuteSQLQuery(SQL, aData) = False Then
                MsgBox("Unable to retrieve floor zone tag from the database.", vbCritical, "MAIS Client:")
                Exit Function
            End If

            ' Any matching row counts as existing; duplicates still give True.
            If aData.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After an exception the function reaches End Function without a Return, so it also
            ' yields False; Finally still closes the connection.
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - IsFSExisted : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    Private Function IsLiftAccExisted(ByVal strLiftAccTag As String) As Boolean
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        ' Same duplicate check as IsFZExisted, against LiftAccessibility.LiftAccTag, with the same
        ' False result on query failure or exception.
        Dim SQL As String = "SELECT LiftAccTag FROM LiftAccessibility WHERE LiftAccTag = '" & Replace(strLiftAccTag, "'", "''") & "'"
        Dim aData As New ArrayList
        Try
            If db.ExecuteSQLQuery(SQL, aData) = False Then
                MsgBox("Unable to retrieve lift accessibility tag from the database.", vbCritical, "MAIS Client:")
                Exit Function
            End If

            If aData.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - IsLiftAccExisted : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    Private Sub ClearLiftAccessibility(ByVal strLiftTag As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim SQL As String = ""
        ' The reader type is read before the Try block, so an exception here is not caught or
        ' logged by this method.
        Dim CurrentType As String = cboDevRdr_RdrType.SelectedItem.ToString().Trim()
        Dim SafeLiftTag As String = Replace(strLiftTag, "'", "''")

        Try
            ' Lift records are cleared only when the reader type now selected differs from
            ' CurControlType. Each DELETE runs even if an earlier one failed, so a failure can
            ' leave some tables cleared and others not.
            ' The default floor zones and selections SaveReader has just made stay.
            If Not CurControlType = CurrentType Then
                SQL = "DELETE FROM LiftAccessibility WHERE LiftTag = '" & SafeLiftTag & "'"
                If db.ExecuteSQLCommand(SQL) = False Then
                    MsgBox("Unable to remove the lift assigned to the lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                End If

                ' The built-in AllFloorZone and NoFloorZone links are excluded so the lift keeps
                ' its default zones.
                SQL = "DELETE FROM LiftFlrZone WHERE LiftTag = '" & SafeLiftTag & "' AND NOT (FlrZoneTag = 'AllFloorZone' OR FlrZoneTag = 'NoFloorZone')"
                If db.ExecuteSQLCommand(SQL) = False Then
                    MsgBox("Unable to remove the lift assigned to the lift floor zone", MsgBoxStyle.Exclamation, FrmTitle)
                End If

                ' The AllFloors and NoFloors selections are likewise kept.
                SQL = "DELETE FROM LiftFlrSelection WHERE LiftTag = '" & SafeLiftTag & "' AND NOT (FlrSelTag = 'AllFloors' OR FlrSelTag = 'NoFloors')"
                If db.ExecuteSQLCommand(SQL) = False Then
                    MsgBox("Unable to remove the lift assigned to the lift floor selection", MsgBoxStyle.Exclamation, FrmTitle)
                End If

                ' The visitor lift table is wiped as a whole, and only when no Reader row matches
                ' the QueryCtrlType_L condition, so it survives while any lift-type reader
                ' remains.
                SQL = "IF (SELECT COUNT(*) FROM Reader WHERE " & QueryCtrlType_L & " ) = 0 BEGIN DELETE FROM Visitor_LiftAccessibility END"
                If db.ExecuteSQLCommand(SQL) = False Then
                    MsgBox("Unable to remove the lift assigned to the visitor lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                End If

                ' Accessibility rows are keyed by DoorTag, and here the lift's tag is matched
                ' against that column.
                SQL = "DELETE FROM Accessibility WHERE DoorTag = '" & SafeLiftTag & "'"
                If db.ExecuteSQLCommand(SQL) = False Then
                    MsgBox("Unable to remove visitor time accessibility from the database.", vbCritical, FrmTitle)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - ClearLiftAccessibility : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Maps a two-character controller code to its model tag, e.g. "0A" gives "IPL-1500". An
    ''' unlisted code returns Nothing, and with no As clause the return type is Object.
    ''' </summary>
    Private Function RetrieveControllerTag(ByVal ValueIndex As String)
        Dim strTag As String = Nothing
        Select Case ValueIndex
            Case "01"
                strTag = "DAC100"
            Case "02"
                strTag = "DAC200"
            Case "03"
                strTag = "CPA300"
            Case "04"
                strTag = "LAC500"
            Case "05"
                strTag = "DAC270"
            Case "06"
                strTag = "CPA370"
            Case "07"
                strTag = "LAC570"
            Case "08"
                strTag = "IPD-1200"
            Case "09"
                strTag = "IPC-1300"
            Case "0A"
                strTag = "IPL-1500"
            Case "A1"
                strTag = "MFD200"
            Case "A2"
                strTag = "MFC300"
            Case "A3"
                strTag = "MFL500"
        End Select
        Return strTag
    End Function

    ''' <summary>
    ''' Exact inverse of RetrieveControllerTag, e.g. "MFL500" gives "A3". Any tag added to one table
    ''' needs its pair in the other, or a round trip returns Nothing.
    ''' </summary>
    Private Function RetrieveControllerValue(ByVal ValueTag As String)
        Dim strName As String = Nothing
        Select Case ValueTag
            Case "DAC100"
                strName = "01"
            Case "DAC200"
                strName = "02"
            Case "CPA300"
                strName = "03"
            Case "LAC500"
                strName = "04"
            Case "DAC270"
                strName = "05"
            Case "CPA370"
                strName = "06"
            Case "LAC570"
                strName = "07"
            Case "IPD-1200"
                strName = "08"
            Case "IPC-1300"
                strName = "09"
            Case "IPL-1500"
                strName = "0A"
            Case "MFD200"
                strName = "A1"
            Case "MFC300"
                strName = "A2"
            Case "MFL500"
                strName = "A3"
        End Select
        Return strName
    End Function


    ''' <summary>
    ''' One handler serves all four octet boxes and rechecks every box on each change. An
    ''' out-of-range value is replaced by that octet's maximum, e.g. 300 becomes 255 and 0 in the
    ''' first box becomes 223. Setting Text raises this event again, but the new value is in range,
    ''' so the recursion stops there.
    ''' </summary>
    Private Sub txtIPAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIPAddr4th.TextChanged, txtIPAddr3rd.TextChanged, txtIPAddr2nd.TextChanged, txtIPAddr1st.TextChanged
        Try
            Dim tmpIPAddr As Integer

            If Not txtIPAddr1st.Text = "" Then
                ' Text that is not a whole number makes Convert.ToInt32 throw, and the catch below
                ' then skips the checks on the remaining boxes.
                tmpIPAddr = Convert.ToInt32(txtIPAddr1st.Text)
                ' The first octet allows 1 to 223 only, a narrower range than the other three.
                If tmpIPAddr < 1 Or tmpIPAddr > 223 Then
                    MsgBox(txtIPAddr1st.Text & " is not a valid entry. Please specify between 1 and 223.", vbExclamation, FrmTitle)
                    txtIPAddr1st.Text = "223"
                End If
            End If

            If Not txtIPAddr2nd.Text = "" Then
                tmpIPAddr = Convert.ToInt32(txtIPAddr2nd.Text)
                If tmpIPAddr < 0 Or tmpIPAddr > 255 Then
                    MsgBox(txtIPAddr2nd.Text & " is not a valid entry. Please specify between 0 and 255.", vbExclamation, FrmTitle)
                    txtIPAddr2nd.Text = "255"
                End If
            End If

            If Not txtIPAddr3rd.Text = "" Then
                tmpIPAddr = Convert.ToInt32(txtIPAddr3rd.Text)
                If tmpIPAddr < 0 Or tmpIPAddr > 255 Then
                    MsgBox(txtIPAddr3rd.Text & " is not a valid entry. Please specify between 0 and 255.", vbExclamation, FrmTitle)
                    txtIPAddr3rd.Text = "255"
                End If
            End If

            If Not txtIPAddr4th.Text = "" Then
                tmpIPAddr = Convert.ToInt32(txtIPAddr4th.Text)
                If tmpIPAddr < 0 Or tmpIPAddr > 255 Then
                    MsgBox(txtIPAddr4th.Text & " is not a valid entry. Please specify between 0 and 255.", vbExclamation, FrmTitle)
                    txtIPAddr4th.Text = "255"
                End If
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmTermSvr - txtIPAddr_TS_TextChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub txtIPAddr1st_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddr1st.KeyPress
        Try
            ' Space or a dot moves focus to the next octet and is swallowed, so neither character
            ' enters the box.
            If e.KeyChar = Chr(32) Or e.KeyChar = "." Then
                txtIPAddr2nd.Focus()
                txtIPAddr2nd.SelectAll()
                e.Handled = True
            ElseIf txtIPAddr1st.Text.Length >= 2 And e.KeyChar >= "0"c And e.KeyChar <= "9"c And txtIPAddr1st.SelectionLength = 0 Then
                txtIPAddr2nd.Focus()
                txtIPAddr2nd.SelectAll()
            ElseIf IsNumeric(e.KeyChar) Then
                e.Handled = False
            ElseIf Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmTerminalSvr - txtIPAddr1st_TS_KeyPress : " & ex.Message)
        End Try
    End Sub

    Private Sub txtIPAddr2nd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddr2nd.KeyPress
        Try
            If e.KeyChar = Chr(32) Or e.KeyChar = "." Then
                txtIPAddr3rd.Focus()
                txtIPAddr3rd.SelectAll()
                e.Handled = True
            ElseIf e.KeyChar = ControlChars.Back And txtIPAddr2nd.SelectionStart = 0 And txtIPAddr2nd.SelectionLength = 0 Then
                txtIPAddr1st.Focus()
                e.Handled = True
            ElseIf txtIPAddr2nd.Text.Length >= 2 And e.KeyChar >= "0"c And e.KeyChar <= "9"c And txtIPAddr2nd.SelectionLength = 0 Then
                txtIPAddr3rd.Focus()
                txtIPAddr3rd.SelectAll()
            ElseIf IsNumeric(e.KeyChar) Then
                e.Handled = False
            ElseIf Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmTerminalSvr - txtIPAddr2nd_TS_KeyPress : " & ex.Message)
        End Try
    End Sub

    Private Sub txtIPAddr3rd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddr3rd.KeyPress
        Try
            If e.KeyChar = Chr(32) Or e.KeyChar = "." Then
                txtIPAddr4th.Focus()
                txtIPAddr4th.SelectAll()
                e.Handled = True
            ElseIf e.KeyChar = ControlChars.Back And txtIPAddr3rd.SelectionStart = 0 And txtIPAddr3rd.SelectionLength = 0 Then
                txtIPAddr2nd.Focus()
                e.Handled = True
            ElseIf txtIPAddr3rd.Text.Length >= 2 And e.KeyChar >= "0"c And e.KeyChar <= "9"c And txtIPAddr3rd.SelectionLength = 0 Then
                txtIPAddr4th.Focus()
                txtIPAddr4th.SelectAll()
            ElseIf IsNumeric(e.KeyChar) Then
                e.Handled = False
            ElseIf Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmTerminalSvr - txtIPAddr3rd_TS_KeyPress : " & ex.Message)
        End Try
    End Sub

    Private Sub txtIPAddr4th_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddr4th.KeyPress
        Try
            ' As the last octet, it has no next box to move to. Enter, space and dot are
            ' swallowed, and no digit count moves focus on.
            If e.KeyChar = ControlChars.Cr Or e.KeyChar = Chr(32) Or e.KeyChar = "." Then
                e.Handled = True
            ElseIf e.KeyChar = ControlChars.Back And txtIPAddr4th.SelectionStart = 0 And txtIPAddr4th.SelectionLength = 0 Then
                txtIPAddr3rd.Focus()
                e.Handled = True
            ElseIf IsNumeric(e.KeyChar) Then
                e.Handled = False
            ElseIf Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmTerminalSvr - txtIPAddr4th_TS_KeyPress(): " & ex.Message)
        End Try
    End Sub

#Region "Save Mode"

    ''' <summary>
    ''' Items are added in a fixed order, so their indexes are COM Port 0, Terminal Server 1 and
    ''' LAN/TCP 2. IsLANExist returns True every time, so all three are always listed.
    ''' </summary>
    Private Sub SetCommunicationType()
        With cboDevRdr_CommType
            .Items.Clear()
            .Items.Add("COM Port")
            .Items.Add("Terminal Server")
            If IsLANExist() = True Then .Items.Add("" & "LAN/TCP" & "")
        End With
    End Sub

    Private Function IsLANExist() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Each result row arrives as a pipe-joined "tag|ip" string. It is split and trimmed into two
    ''' arrays at the same index, keeping aTSValue and aIPValue aligned position by position.
    ''' </summary>
    Private Sub GetTSInfo()
        Dim db As New clsDB.clsDatabase
        Dim RS As New ArrayList

        db.DBServer = DBPath
        Dim SQL As String = "SELECT TermSvrTag, IPAddr FROM TerminalServer"

        Try
            If db.ExecuteSQLQuery(SQL, RS) = False Then
                MsgBox("Unable to retrieve IP address info from the database.", vbCritical, FrmTitle)
                GoTo ExecExit
            End If

            ' The cached lists are cleared only when rows come back, so an empty result leaves the
            ' previous contents in place.
            If RS.Count > 0 Then
                aTSValue.Clear()
                aIPValue.Clear()
                Dim ItemValue(RS.Count - 1) As String
                Dim ItemIPValue(RS.Count - 1) As String
                Dim tmp() As String
                Dim i As Integer
                For i = 0 To RS.Count - 1
                    tmp = Split(RS.Item(i), "|")
                    ItemValue(i) = tmp(0).Trim()
                    ItemIPValue(i) = tmp(1).Trim()
                Next i
                aTSValue.AddRange(ItemValue)
                aIPValue.AddRange(ItemIPValue)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - GetTSInfo : " & ex.Message)
        Finally
            db.Close()
        End Try

' Reached by GoTo after a failed query. Finally has already closed the connection by the time
' control arrives here.
ExecExit:
    End Sub

    Private Sub LoadIPAddress(ByVal CurTSTag As String)
        Dim ItemIPAddress As String = Nothing
        ItemIPAddress = aIPValue(aTSValue.IndexOf(Trim(CurTSTag)))
        Dim arrIPAddr() As String = Split(ItemIPAddress, ".")

        txtIPAddr1st.Text = Trim(arrIPAddr(0))
        txtIPAddr2nd.Text = Trim(arrIPAddr(1))
        txtIPAddr3rd.Text = Trim(arrIPAddr(2))
        txtIPAddr4th.Text = Trim(arrIPAddr(3))
    End Sub

    ''' <summary>
    ''' The match is against the trimmed values GetTSInfo stored, and the argument itself is not
    ''' trimmed. An exception here is logged and the result falls back to False.
    ''' </summary>
    Private Function IsTSExist(ByVal TSTag As String) As Boolean
        Try
            If aTSValue.IndexOf(TSTag) >= 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - IsTSExist : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Tries "LAN/TCP 00" through "LAN/TCP 64", 65 names in all, and stores the first one not
    ''' already cached in CurTSTag. If 00 and 01 exist, for example, it picks "LAN/TCP 02". When all
    ''' 65 are taken, CurTSTag keeps its previous value.
    ''' </summary>
    Private Sub GetLAN_TCPTag()
        Dim SerialTag As String = Nothing
        Dim counter As Integer = 0
        Do While counter <= 64
            SerialTag = "LAN/TCP " & String.Format("{0:00}", counter) & ""
            If Not IsTSExist(SerialTag) Then
                CurTSTag = SerialTag
                Exit Do
            End If
            counter += 1
        Loop
    End Sub

    Private Sub SaveTS(ByVal TSTag As String, ByVal IPAddr As String)
        Dim dDesc As String = Nothing
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        ' The insert relies on column order (tag, IP, description) because no column list is
        ' given.
        Dim SQL As String = "INSERT INTO TerminalServer VALUES ('" & Replace(TSTag, "'", "''") & "', '" & Replace(IPAddr, "'", "''") & "', '" & dDesc & "')"

        Try
            If db.ExecuteSQLCommand(SQL) = False Then
                MsgBox("Unable to save the IP address.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - SaveTS : Failed to insert info to TerminalServer table <" & SQL & ">")
                ' Jumps past the Try block to the end of the method. Finally still closes the
                ' connection before control leaves.
                GoTo ExecExit
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - SaveTS : " & ex.Message)
        Finally
            db.Close()
        End Try

ExecExit:
    End Sub

#End Region

#Region "Delete Mode"
    Private Sub DeleteLAN_TCP_IP(ByVal TSTag As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim SQL As String = Nothing

        Try
            ' Removes only the TerminalServer row for this tag. A tag with no row still counts as
            ' success to ExecuteSQLCommand's result here.
            SQL = "DELETE  FROM TerminalServer WHERE TermSvrTag = '" & Replace(TSTag, "'", "''") & "' "
            If db.ExecuteSQLCommand(SQL) = False Then
                MsgBox("Unable to delete the LAN/TCP IP address from the database.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - DeleteLAN_TCP_IP : Failed to delete info from TerminalServer table <" & SQL & ">")
                GoTo ExecExit
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - DeleteLAN_TCP_IP : " & ex.Message)
        Finally
            db.Close()
        End Try

ExecExit:
    End Sub

#End Region

#Region "Utilities"

    ''' <summary>
    ''' Groups controller codes into Door, CarPark or Lift, so an unlisted code returns Nothing. The
    ''' A-series codes map to their base category here, e.g. "A1" gives "Door", whereas sReaderType
    ''' gives "MF" for the matching model tag "MFD200".
    ''' </summary>
    Private Function DemoCtrlType(ByVal ControllerType As String) As String
        Dim tmpStr As String = Nothing
        If ControllerType = "01" Or ControllerType = "02" Or ControllerType = "05" Or ControllerType = "08" Or ControllerType = "A1" Then
            tmpStr = "Door"
        ElseIf ControllerType = "03" Or ControllerType = "06" Or ControllerType = "09" Or ControllerType = "A2" Then
            tmpStr = "CarPark"
        ElseIf ControllerType = "04" Or ControllerType = "07" Or ControllerType = "0A" Or ControllerType = "A3" Then
            tmpStr = "Lift"
        End If

        Return tmpStr
    End Function

    ''' <summary>
    ''' Works on model tags rather than codes, and puts the three MF models in their own "MF" group.
    ''' </summary>
    Private Function sReaderType(ByVal RT As String) As String
        Dim Result As String = Nothing
        If RT = "DAC100" Or RT = "DAC200" Or RT = "DAC270" Or RT = "IPD-1200" Then
            Result = "Door"
        ElseIf RT = "CPA300" Or RT = "CPA370" Or RT = "IPC-1300" Then
            Result = "CarPark"
        ElseIf RT = "LAC500" Or RT = "LAC570" Or RT = "IPL-1500" Then
            Result = "Lift"
        ElseIf RT = "MFD200" Or RT = "MFC300" Or RT = "MFL500" Then
            Result = "MF"
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Worked cases: with CarParkLimit alone the list is just CarPark, and with no limit module it
    ''' starts with All and Door. One of the three branches always adds an item, so SelectedIndex 0
    ''' always has something to select.
    ''' </summary>
    Private Sub SetCBOCtrlType()
        With cboDevRdr_CtrlType
            .Items.Clear()
            ' All and Door appear only when neither limit module is present.
            If arrModule.IndexOf("CarParkLimit") < 0 _
                And arrModule.IndexOf("LiftLimit") < 0 Then
                .Items.Add("All")
                .Items.Add("Door")
            End If

            If arrModule.IndexOf("CarPark") >= 0 _
                Or arrModule.IndexOf("Demo") >= 0 _
                Or arrModule.IndexOf("CarParkLimit") >= 0 Then .Items.Add("CarPark")

            If arrModule.IndexOf("Lift") >= 0 _
                Or arrModule.IndexOf("Demo") >= 0 _
                Or arrModule.IndexOf("LiftLimit") >= 0 Then .Items.Add("Lift")

            .SelectedIndex = 0
        End With
    End Sub

#End Region

End Class
