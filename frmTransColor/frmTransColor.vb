' Edits four transaction colours and shows each as a coloured swatch in owner-drawn combo lists of
' named, non-system colours. On Load the stored colour of each transType is read from the
' TransColor table, and the per-card flag is read from SystemInformation through the shared SQL
' helper, whose server comes from DBPath. Changing a combo updates its preview panel, and a clash
' with the alert colour reverts that combo by reloading its stored value. Saving asks for
' confirmation and writes an audit row. It then updates the four colour rows and the flag, and
' passes the colours back through the TransColor delegate. The caller must set DBPath, crtUser and
' TransColor before the form is shown.
Imports clsDB
Imports clsLogs

''' <summary>
''' Dialog that edits four transaction colours: Alert, Device, System and Card. They are read from
''' the TransColor table and saved by transType, written to the audit trail and handed
''' back through TransColor.
''' </summary>
Public Class frmTransColor

    ''' <summary>
    ''' One helper object serves every query and update on the form; AuditTrail and CheckIndivual
    ''' close it in their Finally blocks.
    ''' </summary>
    Private SQL As New clsDatabase
    Private LOG As New clsLogs.clsLogs
    Dim changes As Boolean = False
    ''' <summary>
    ''' True only while a default reset runs; Load clears it after the initial loads so that their
    ''' Text assignments are checked normally.
    ''' </summary>
    Private IsSetToDefault As Boolean
    ''' <summary>
    ''' Written into the audit row, with single quotes doubled so a name such as O'Neil stays inside
    ''' its string literal.
    ''' </summary>
    Public crtUser As String
    ''' <summary>
    ''' Assigned to SQL.DBServer on Load, in CheckIndivual and in AuditTrail before they reach the
    ''' database.
    ''' </summary>
    Public DBPath As String

    ''' <summary>
    ''' UpdateTransColor calls it directly after a successful save, so it must be assigned before
    ''' Update or Default is pressed.
    ''' </summary>
    Public TransColor As TransColorDelegate
    Private Const MsgTtl As String = "MAIS 2 Client"

    ''' <summary>
    ''' Color holds the four colour names in the order Alert, Device, System, Card, and
    ''' IndvidualColor carries the checkbox state.
    ''' </summary>
    Public Delegate Sub TransColorDelegate(ByVal Color As ArrayList, ByVal IndvidualColor As Boolean)

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Update and Default both finish through PerformClick on this button, so the form closes
        ' whether the user confirmed, declined or a save failed.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Call UpdateTransColor()
        ' Runs even when the user answered No or a write failed, so the dialog never stays open
        ' after Update.
        btnClose.PerformClick()

    End Sub

    ''' <summary>
    ''' Setting Text on these DropDownList combos selects the matching item and fires
    ''' SelectedIndexChanged; the alert clash check is skipped while IsSetToDefault is set. Red
    ''' against White never clashes.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Dim ex As Exception
        Try
            ' Set before the colours and the save so the alert clash check is skipped and the
            ' audit entry records a reset to default rather than a user choice.
            IsSetToDefault = True
            ComboAlert.Text = "Red"
            ComboDevice.Text = "White"
            ComboSystem.Text = "White"
            ComboCard.Text = "White"
            ' The confirmation prompt still appears; answering No closes the form with nothing
            ' saved, although the combos were already showing the defaults.
            Call UpdateTransColor()
            btnClose.PerformClick()
        Catch ex
            ' An exception from a Text assignment or the save lands here, and PerformClick is
            ' skipped, so the form stays open.
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - btnDefault_Click : " & ex.Message)
        End Try

    End Sub

#Region "Load Colors"

    ''' <summary>
    ''' Each load routine selects the row of its own transType and reads the first returned row.
    ''' </summary>
    Private Sub AlertColorLoad()
        Dim sqlCmd As String
        Dim MyArray As ArrayList
        Dim RetVal As String()
        Dim ex As Exception

        Try
            ' The helper returns each row as a string split on '|', and the first field is the
            ' stored colour name.
            sqlCmd = "SELECT TransColor FROM TransColor WHERE transType = 'Alert'"
            MyArray = New ArrayList

            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load area description from database.", MsgBoxStyle.Exclamation, MsgTtl)
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - AlertColorLoad : " & "Failed to retrieve info from TransColor table <" & sqlCmd & ">")
                Exit Sub
            End If
            If MyArray.Count > 0 Then
                RetVal = Split(MyArray(0), "|")
                ' Setting Text fires ComboAlert_SelectedIndexChanged, which refreshes the
                ' Alert_Clr preview and runs the clash check against the other combos.
                ComboAlert.Text = RetVal(0).Trim
            End If
            SQL.ExecuteSQLCommand(sqlCmd)
            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load color from database.", MsgBoxStyle.Exclamation, MsgTtl)
                Exit Sub
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - AlertColorLoad : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors AlertColorLoad for the 'Device' row; it also restores the device combo when its
    ''' handler rejects a choice that matches the alert colour.
    ''' </summary>
    Private Sub DeviceColorLoad()
        Dim sqlCmd As String
        Dim MyArray As ArrayList
        Dim RetVal As String()
        Dim ex As Exception
        Try
            sqlCmd = "SELECT TransColor FROM TransColor WHERE transType = 'Device'"
            MyArray = New ArrayList

            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load area description from database.", MsgBoxStyle.Exclamation, MsgTtl)
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - DeviceColorLoad : " & "Failed to retrieve info from TransColor table <" & sqlCmd & ">")
                Exit Sub
            End If
            If MyArray.Count > 0 Then
                ' Only the first returned row is used; with no row the combo keeps its current
                ' text.
                RetVal = Split(MyArray(0), "|")
                ' This fires ComboDevice_SelectedIndexChanged; during Load the alert combo is
                ' already filled, so a stored device colour equal to it triggers the warning.
                ComboDevice.Text = RetVal(0).Trim
            End If
            SQL.ExecuteSQLCommand(sqlCmd)
            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load color from database.", MsgBoxStyle.Exclamation, MsgTtl)
                Exit Sub
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - DeviceColorLoad : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the 'System' row, also used by ComboSystem_SelectedIndexChanged to undo a
    ''' clash with the alert colour.
    ''' </summary>
    Private Sub SystemColorLoad()
        Dim sqlCmd As String
        Dim MyArray As ArrayList
        Dim RetVal As String()
        Dim ex As Exception
        Try
            sqlCmd = "SELECT TransColor FROM TransColor WHERE transType = 'System'"
            MyArray = New ArrayList

            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load area description from database.", MsgBoxStyle.Exclamation, MsgTtl)
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - SystemColorLoad : " & "Failed to retrieve info from TransColor table <" & sqlCmd & ">")
                Exit Sub
            End If
            If MyArray.Count > 0 Then
                RetVal = Split(MyArray(0), "|")
                ComboSystem.Text = RetVal(0).Trim
            End If
            SQL.ExecuteSQLCommand(sqlCmd)
            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load color from database.", MsgBoxStyle.Exclamation, MsgTtl)
                Exit Sub
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - SystemColorLoad : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the 'Card' row, also used by ComboCard_SelectedIndexChanged to undo a clash
    ''' with the alert colour.
    ''' </summary>
    Private Sub CardColorLoad()
        Dim sqlCmd As String
        Dim MyArray As ArrayList
        Dim RetVal As String()
        Dim ex As Exception
        Try
            sqlCmd = "SELECT TransColor FROM TransColor WHERE transType = 'Card'"
            MyArray = New ArrayList

            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load area description from database.", MsgBoxStyle.Exclamation, MsgTtl)
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - CardColorLoad : " & "Failed to retrieve info from TransColor table <" & sqlCmd & ">")
                Exit Sub
            End If
            If MyArray.Count > 0 Then
                RetVal = Split(MyArray(0), "|")
                ComboCard.Text = RetVal(0).Trim
            End If
            SQL.ExecuteSQLCommand(sqlCmd)
            If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                MsgBox("Unable to load color from database.", MsgBoxStyle.Exclamation, MsgTtl)
                Exit Sub
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "CardColorLoad - CardColorLoad : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the per-card flag; the string "1" checks CboxIndividual, and any other value clears
    ''' it. Either change fires CbIndividual_CheckedChanged, which enables or disables ComboCard.
    ''' </summary>
    Private Sub CheckIndivual()
        Dim sqlCmd As String
        Dim MyArray As ArrayList
        Dim RetVal As String()

        SQL.DBServer = DBPath

        Try
            Try
                sqlCmd = "SELECT EnTransCardColor FROM SystemInformation"
                MyArray = New ArrayList
                RetVal = Nothing

                If Not SQL.ExecuteSQLQuery(sqlCmd, MyArray) Then
                    MsgBox("Unable to load Customer Settings.", MsgBoxStyle.Exclamation, MsgTtl)
                    LOG.WriteErrLog(LogType.AppErr, "frmTransColor - CheckIndividual : " & "Failed to retrieve info from SystemInformation table <" & sqlCmd & ">")
                    Exit Sub
                Else
                    ' With no row RetVal stays Nothing, so indexing it raises an exception that
                    ' the inner Catch logs, and the checkbox keeps its designer state.
                    If MyArray.Count > 0 Then
                        RetVal = Split(MyArray(0), "|")
                    End If
                End If
                If RetVal(0) = "1" Then
                    CboxIndividual.Checked = True
                Else
                    CboxIndividual.Checked = False
                End If

            Catch ex As Exception
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - CheckIndividual : " & ex.Message)
            End Try
        Finally
            ' Runs even after the Exit Sub on a failed query, so the connection is released on
            ' every path.
            SQL.Close()
        End Try
    End Sub
#End Region

#Region "Update Colors"
    ''' <summary>
    ''' The audit row is written before any colour update, so it exists even when a later step
    ''' fails. A failed colour or flag update stops the success message and the callback.
    ''' </summary>
    Private Sub UpdateTransColor()
        Dim sqlCmd As String
        Dim MyArray As New ArrayList
        Dim AuditMsg As String
        Dim ex As Exception

        Try
            ' Answering No writes nothing, adds no audit row and skips the callback.
            If MsgBox("Are you sure you want to update the colors?", MsgBoxStyle.YesNo, MsgTtl) = vbYes Then

                If IsSetToDefault Then
                    AuditMsg = "Transaction color is set to default"
                Else
                    AuditMsg = "Transaction color is set to user defined"
                End If

                AuditTrail(AuditMsg)

                ' The colours are saved in the order Alert, Device, System, Card. MyArray is filled in
                ' the same order as the updates, and the callback reads the colours by that position.
                Dim transTypes() As String = {"Alert", "Device", "System", "Card"}
                Dim combos() As ComboBox = {ComboAlert, ComboDevice, ComboSystem, ComboCard}
                For i As Integer = 0 To transTypes.Length - 1
                    ' The combo text is one of the KnownColor names from GenerateColorList; for
                    ' example, Red on the first pass gives UPDATE TransColor set transcolor =
                    ' 'Red' where transType = 'Alert'.
                    sqlCmd = "UPDATE TransColor set transcolor = '" & combos(i).Text & "' where transType = '" & transTypes(i) & "'"
                    If Not SQL.ExecuteSQLCommand(sqlCmd) Then
                        MsgBox("Unable to update to the database.", MsgBoxStyle.Exclamation, MsgTtl)
                        LOG.WriteErrLog(LogType.AppErr, "frmTransColor - UpdateTransColor : " & "Failed to update info to TransColor table <" & sqlCmd & ">")
                        ' Rows saved on earlier passes stay saved; for example, a failure on
                        ' System leaves Alert and Device updated, Card unchanged and no callback.
                        Exit Sub
                    End If
                    ' A colour is added only after its row is saved, so index 0 to 3 of MyArray
                    ' matches transTypes when the loop completes.
                    MyArray.Add(combos(i).Text)
                Next

                ' The flag is stored as the string '1' or '0', which CheckIndivual compares
                ' against "1"; exactly one of these two blocks runs.
                If CboxIndividual.Checked Then
                    sqlCmd = "UPDATE SystemInformation set EnTransCardColor= '1'"
                    If Not SQL.ExecuteSQLCommand(sqlCmd) Then
                        MsgBox("Unable to update to the database.", MsgBoxStyle.Exclamation, MsgTtl)
                        LOG.WriteErrLog(LogType.AppErr, "frmTransColor - UpdateTransColor : " & "Failed to update info to TransColor table <" & sqlCmd & ">")
                        Exit Sub
                    End If
                End If

                If Not CboxIndividual.Checked Then
                    sqlCmd = "UPDATE SystemInformation set EnTransCardColor= '0'"
                    If Not SQL.ExecuteSQLCommand(sqlCmd) Then
                        MsgBox("Unable to update to the database.", MsgBoxStyle.Exclamation, MsgTtl)
                        LOG.WriteErrLog(LogType.AppErr, "frmTransColor - UpdateTransColor : " & "Failed to update info to SystemInformation table <" & sqlCmd & ">")
                        Exit Sub
                    End If
                End If

                MsgBox("The colors have been updated", MsgBoxStyle.Information, MsgTtl)

                ' After a default reset the list is Red, White, White, White. A Nothing delegate
                ' throws here, after the success message, and the Catch only logs it.
                TransColor.Invoke(MyArray, CboxIndividual.Checked)

            Else
                Exit Sub
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - UpdateTransColor : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "ComboBox Events"
    ''' <summary>
    ''' Owner-draws each list entry as a swatch followed by its name. The index is looked up in
    ''' ComboAlert.Items for every combo, which works because GenerateColorList fills each list with
    ''' the same names in the same order.
    ''' </summary>
    Private Sub ComboBoxDrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboAlert.DrawItem, ComboDevice.DrawItem, ComboCard.DrawItem
        ' Draw the colors in the combobox list
        Dim ColorBox As Rectangle
        Dim color As New Color
        Dim Text As String
        Dim ex As Exception

        Try
            'Selected color
            color = Drawing.Color.FromName(Me.ComboAlert.Items.Item(e.Index))

            e.DrawBackground()

            'colored item
            ColorBox = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)
            'fill rectangle with the selected color
            Using ColorBrush As New SolidBrush(color)
                e.Graphics.FillRectangle(ColorBrush, ColorBox)
            End Using

            'Text for the specific item
            Text = CType(Me.ComboAlert.Items.Item(e.Index), String)

            'rectangle for the text
            Dim rect As Rectangle = New Rectangle(e.Bounds.X + ColorBox.Width, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

            ' A new font is made for each drawn item and disposed by Using, so repeated redraws do
            ' not hold font handles.
            Using NewFont As New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular)

                e.Graphics.DrawString(Text, NewFont, Brushes.Black, rect)
            End Using

            e.DrawFocusRectangle()
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - ComboBoxDrawItem :  " & ex.Message)
        End Try

    End Sub

    ' getting list of color
    Private Sub GenerateColorList()
        Dim colorItem As String
        Dim colors As ArrayList
        Dim ex As Exception

        Try
            colors = New ArrayList
            ' KnownColor also names system colours such as Control, and the IsSystemColor test
            ' drops those, leaving only fixed named colours.
            colors.AddRange([Enum].GetNames(GetType(KnownColor)))
            For Each colorItem In colors
                'assign the color instance
                Dim Lcolor As Color = Drawing.Color.FromName(colorItem)
                'Add only non system colors to the combobox
                If (Not Lcolor.IsSystemColor) Then
                    ComboAlert.Items.Add(colorItem)
                    ComboDevice.Items.Add(colorItem)
                    ComboCard.Items.Add(colorItem)
                    ComboSystem.Items.Add(colorItem)
                End If
            Next
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - GenerateColorList :  " & ex.Message)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' When the box is checked, ComboCard is disabled, but UpdateTransColor still saves and returns
    ''' whatever its text shows.
    ''' </summary>
    Private Sub CbIndividual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboxIndividual.CheckedChanged
        Try
            If CboxIndividual.Checked = True Then
                ComboCard.Enabled = False
            Else
                ComboCard.Enabled = True
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - Check Box Individual : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the alert combo is compared with all three others; the device, system and card handlers
    ''' each compare only with the alert combo.
    ''' </summary>
    Private Sub ComboAlert_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAlert.SelectedIndexChanged
        Dim ex As Exception

        Try

            'Selected color
            Alert_Clr.BackColor = Drawing.Color.FromName(Me.ComboAlert.Text)

            If IsSetToDefault Then
                ' A reset to default sets all four colours, leaving no clash once it completes.
            ElseIf ComboAlert.Text = ComboDevice.Text Then
                MsgBox(" The alert transaction color cannot be same as the other transaction color", MsgBoxStyle.Exclamation, MsgTtl)
                ' Reloading from the database sets Text back to the stored alert colour, which
                ' fires this handler again with the restored value.
                AlertColorLoad()
            ElseIf ComboAlert.Text = ComboCard.Text Then
                MsgBox(" The alert transaction color cannot be same as the other transaction color", MsgBoxStyle.Exclamation, MsgTtl)
                AlertColorLoad()
            ElseIf ComboAlert.Text = ComboSystem.Text Then
                MsgBox(" The alert transaction color cannot be same as the other transaction color", MsgBoxStyle.Exclamation, MsgTtl)
                AlertColorLoad()
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - ComboAlert_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    Private Sub ComboDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDevice.SelectedIndexChanged
        Dim ex As Exception

        Try
            'Selected color
            Device_Clr.BackColor = Drawing.Color.FromName(Me.ComboDevice.Text)

            ' For example, with Alert on Red, choosing Red here shows the warning and
            ' DeviceColorLoad puts back the saved device colour.
            If ComboDevice.Text = ComboAlert.Text Then
                MsgBox(" The device transaction color cannot be same as the alert transaction color ", MsgBoxStyle.Exclamation, MsgTtl)
                DeviceColorLoad()
            End If
        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - ComboDevice_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    Private Sub ComboSystem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSystem.SelectedIndexChanged
        Dim ex As Exception

        Try

            'Selected color
            Sys_Clr.BackColor = Drawing.Color.FromName(Me.ComboSystem.Text)

            ' The same rule holds for System; the restored value comes from the 'System' row.
            If ComboSystem.Text = ComboAlert.Text Then
                MsgBox(" The system transaction color cannot be same as the alert transaction color ", MsgBoxStyle.Exclamation, MsgTtl)
                SystemColorLoad()
            End If

        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - ComboSystem_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    Private Sub ComboCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCard.SelectedIndexChanged
        Dim ex As Exception

        Try

            'Selected color
            Card_Clr.BackColor = Drawing.Color.FromName(Me.ComboCard.Text)

            ' The same rule holds for Card, which is checked even while ComboCard is disabled by
            ' the individual checkbox.
            If ComboCard.Text = ComboAlert.Text Then
                MsgBox(" The card transaction color cannot be same as the alert transaction color ", MsgBoxStyle.Exclamation, MsgTtl)
                CardColorLoad()
            End If

        Catch ex
            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - ComboCard_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    Private Sub ComboAlert_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCard.Leave, ComboAlert.Leave, ComboDevice.Leave, ComboSystem.Leave
        changes = True
    End Sub


#Region "form load event"

    ''' <summary>
    ''' The order matters. The server is set first, and the lists are filled before any Text
    ''' assignment so the names can match items. Alert loads before the others so their clash checks
    ''' compare against it.
    ''' </summary>
    Private Sub fTransColorSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SQL.DBServer = DBPath
        GenerateColorList()
        AlertColorLoad()
        DeviceColorLoad()
        SystemColorLoad()
        CardColorLoad()
        CheckIndivual()
        IsSetToDefault = False
    End Sub
#End Region
    ''' <summary>
    ''' Adds one AuditTrail row. The values go in positional column order: date, time, user, fixed
    ''' description, workstation, form name and the Action text chosen by UpdateTransColor.
    ''' </summary>
    Private Sub AuditTrail(ByVal Action As String)
        Dim sqlcmd As String
        Dim TodayDate, TodayTime As String
        Dim WorkStation As String
        Dim ex As Exception
        SQL.DBServer = DBPath
        Try

            WorkStation = My.Computer.Name
            TodayDate = Date.Now.ToString("yyyyMMdd")
            ' The time is written as hours and minutes in 24-hour form, so 2:05 PM becomes "1405".
            TodayTime = Date.Now.ToString("HHmm")

            sqlcmd = "INSERT INTO AuditTrail VALUES ('" & TodayDate & "', '" & TodayTime & "', '" & Replace(crtUser, "'", "''") & "', " & _
                     "'User updated the transaction color settings', '" & WorkStation & "', " & _
                     "'frmTransColor', '" & Action & "')"
            ' A failed insert shows a message and is logged, but the caller is not told, so
            ' UpdateTransColor goes on to save the colours.
            If Not SQL.ExecuteSQLCommand(sqlcmd) Then
                MsgBox("Unable to insert data into AuditTrail report", MsgBoxStyle.Critical, "MAIS Client")
                LOG.WriteErrLog(LogType.AppErr, "frmTransColor - AuditTrail : " & "Failed to insert info to AuditTrail table <" & sqlcmd & ">")
            End If

        Catch ex

            LOG.WriteErrLog(LogType.AppErr, "frmTransColor - AuditTrail : " & ex.Message)

        Finally
            ' Closing here means the colour updates that follow in UpdateTransColor run after the
            ' connection has been closed.
            SQL.Close()
        End Try
    End Sub
End Class
