' Reads and writes system-wide settings in the SystemInformation table: the car park bay counter
' flag, the fire evacuation flag, the card number digit and the encoder type. Each routine creates
' its own clsDatabase, sets its server, runs one SQL statement, reports failure through a message
' box and the error log, and closes the connection in Finally. The check routines load a flag into
' its checkbox from the first field of the first returned row. The save routines write a checkbox
' state or a combo box index back. Only the fire evacuation and card digit saves pass a command
' string to SendCmd, and only after the update succeeds.
Imports frmMyKad
Imports System.Net.Mail
Imports LORVARENSecureClientConfig.LORVARENCliParam
Imports System.Text
Partial Public Class frmSysSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate type for a Sub that takes one String, the same shape as the SendCmd calls below.
    ''' </summary>
    Public Delegate Sub SendCmdDelegate(ByVal str As String)

#Region "Check PBIO"
    ''' <summary>
    ''' Any read failure leaves the box unchecked, because IsEnableCP then returns False.
    ''' </summary>
    Private Sub CheckPBIOBoard()
        chkEnableCPBoard.Checked = IsEnableCP()
    End Sub

    Private Sub InsertEnableCP(ByVal FlagCP As Boolean)
        Dim CP_Value As String = Nothing
        Dim strSQL As String
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = myConfig.VelraVikSQLPath
        Try
            '** Convert true or false to 1 (Enable) or 0 (Disable)
            Select Case FlagCP
                Case True
                    CP_Value = 1
                Case False
                    CP_Value = 0
            End Select

            ' With no WHERE clause, the flag is written to every row of SystemInformation.
            strSQL = "UPDATE SystemInformation SET EnableCPBayCounter = '" & CP_Value & "'"
            If Not SQL.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to update car park board info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - InsertEnableCP : Failed to update info to SystemInformation tabel <" & strSQL & ">")
                ' Exit Try jumps to Finally, so the connection is still closed after a failed
                ' update.
                Exit Try
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - InsertEnableCP : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Function IsEnableCP() As Boolean
        '** Select the current value in SystemInformation
        Dim sqlQuery As String = "SELECT EnableCPBayCounter FROM SystemInformation"
        Dim SQL As New clsDB.clsDatabase
        Dim result As New ArrayList
        Dim myStr() As String

        SQL.DBServer = myConfig.VelraVikSQLPath
        Try
            ' A failed query shows the message, logs the SQL text and returns False before any row
            ' is read.
            If Not SQL.ExecuteSQLQuery(sqlQuery, result) Then
                MsgBox("Unable to retrieve car park board info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - IsEnableCP : Failed to retrieve info from SystemInformation table <" & sqlQuery & ">")
                Return False
            End If
            ' No rows, a value other than 1 or 0, or a caught exception all fall through to End
            ' Function, which returns the Boolean default False.
            If result.Count > 0 Then
                ' Only the first row is used, and its first '|'-separated field holds the column
                ' value. The later comparison with 1 converts that text to a number, so "1" gives
                ' True and a non-numeric field throws into the Catch.
                myStr = Split(result(0), "|")
                '** Retrieve the value from database            
                If myStr(0) = 1 Then
                    '** Return true if 1 (Yes), else false if 0 (No)
                    Return True
                ElseIf myStr(0) = 0 Then
                    Return False
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - IsEnableCP : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Function
#End Region

#Region "Fire Evacuation"
    Private Sub chkEnableFireEvac()
        ' Converting True to Integer gives -1, so the If/Else resets i to 1 or 0, matching what
        ' IsFireEvacEn reads back.
        Dim i As Integer = chkFireEvacEn.Checked
        If chkFireEvacEn.Checked = True Then
            i = 1
        Else
            i = 0
        End If

        UpdateFireEvac(i)
    End Sub

    Private Sub UpdateFireEvac(ByVal FireEvacStatus As Integer)
        Dim sqlQuery As String
        Dim SQL As New clsDB.clsDatabase
        ' The local SQL shadows the form's own SQL member, so this copies the server from that
        ' member rather than from myConfig.
        SQL.DBServer = Me.SQL.DBServer

        sqlQuery = "UPDATE SystemInformation SET EnableFireEvac = '" & FireEvacStatus & "'"

        Try
            If Not SQL.ExecuteSQLCommand(sqlQuery) Then
                MsgBox("Unable to update fire evacuation status from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - UpdateFireEvac : Failed to update info from SystemInformation table <" & sqlQuery & ">")
                Exit Try
            Else
                ' The command is sent only after the database update succeeds; a failed update or
                ' an exception skips it.
                SendCmd("XCCRFE")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - UpdateFireEvac : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Function IsFireEvacEn() As Boolean
        '** Select the current value in SystemInformation
        Dim sqlQuery As String = "SELECT EnableFireEvac FROM SystemInformation"
        Dim SQL As New clsDB.clsDatabase
        Dim result As New ArrayList
        Dim myStr() As String

        SQL.DBServer = myConfig.VelraVikSQLPath
        Try
            ' On query failure this returns 0, which converts to False, and it writes no log entry
            ' here.
            If Not SQL.ExecuteSQLQuery(sqlQuery, result) Then
                MsgBox("Unable to retrieve fire evacuation status from the database.", MsgBoxStyle.Critical, FrmTitle)
                '** Return 0 as default
                Return 0

            End If

            ' As in IsEnableCP, no rows or a value other than 1 or 0 falls through and returns
            ' False.
            If result.Count > 0 Then
                myStr = Split(result(0), "|")
                If myStr(0) = 1 Then
                    Return True
                ElseIf myStr(0) = 0 Then
                    Return False
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - IsFireEvacEn : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Function

    Private Sub CheckFireEvacEn()
        ' Loads the stored fire evacuation flag into the checkbox, unchecked when it cannot be
        ' read.
        chkFireEvacEn.Checked = IsFireEvacEn()
    End Sub

#End Region

#Region "Save Card Number Digit"
    Private Sub SaveCardNumber()
        Dim sqlQuery As String
        Dim SQL As New clsDB.clsDatabase
        Dim numDigit As Integer

        SQL.DBServer = myConfig.VelraVikSQLPath


        ' The zero-based position is stored, not the item text. For example, the third item saves
        ' 2, and no selection saves -1.
        numDigit = Me.cboCardDigit.SelectedIndex

        sqlQuery = "UPDATE SystemInformation SET CardNumberDigit = '" & numDigit & "'"

        Try
            If Not SQL.ExecuteSQLCommand(sqlQuery) Then
                MsgBox("Unable to update card number from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - SaveCardNumber : Failed to update info from SystemInformation table <" & sqlQuery & ">")
                Exit Try
            Else
                ' Sent only when the update succeeds, as in UpdateFireEvac.
                SendCmd("XCCRCF")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - SaveCardNumber : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    Private Sub SaveEncoderType()
        Dim sqlQuery As String
        Dim SQL As New clsDB.clsDatabase
        Dim encType As Integer

        SQL.DBServer = myConfig.VelraVikSQLPath

        ' Also stores the zero-based index. Unlike the card digit save, no command follows a
        ' successful update.
        encType = Me.cboEncType.SelectedIndex
        sqlQuery = "UPDATE SystemInformation SET EncoderType = '" & encType.ToString & "'"
        Try
            If Not SQL.ExecuteSQLCommand(sqlQuery) Then
                MsgBox("Unable to update Encoder Type information into database", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - SaveEncoderType : Failed to update EncoderType into System Information table <" & sqlQuery & ">")
                Exit Try
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.EnumErrLevel.NONE, "frmSystemSetup - SaveEncoderType : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
#End Region

    Private Sub nudTotalFlr_VS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudTotalFlr_VS.KeyPress
        ' A digit such as '5' passes and Backspace passes through the empty ElseIf, which leaves
        ' Handled False. A letter such as 'a' is suppressed.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

End Class
