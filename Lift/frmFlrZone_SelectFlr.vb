Imports clsDB

''' <summary>
''' Dialog owned by frmFloorZone_Info. In mode 1 a tag click returns one preset for WhichDay, and in
''' mode 2 the user fills eight day boxes and OK sends all eight.
''' </summary>
Public Class frmFlrZone_SelectFlr
    Public DBPath As String
    ''' <summary>
    ''' 1 picks a single preset and closes on the first click, and 2 steps through all eight days
    ''' before OK.
    ''' </summary>
    Public WhichMode As Integer
    ''' <summary>
    ''' 1 to 7 are Monday to Sunday and 8 is holidays. It is passed to the owner as a string.
    ''' </summary>
    Public WhichDay As Integer
    Private LOG As New clsLogs.clsLogs()
    Private FormTitle As String = "Floor Selection : "
    Private CurrentSelectedDay As Integer
    Dim FrmTitle As String = "MAIS 2 Client"
    Private Const NullFloors As String = "00000000000000000000000000000000"

    ''' <summary>
    ''' Occurs when the form is loaded
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmFlrZone_SelectFlr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ChangeView must run first. In mode 2 it sets CurrentSelectedDay to 1, which LabelControl
        ' reads to highlight Monday. In mode 1 the day stays 0 and no label is enabled.
        ChangeView(WhichMode)
        LabelControl()
    End Sub

    ''' <summary>
    ''' Occurs when the form is shown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmFlrZone_SelectFlr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading in Shown means the dialog is already on screen when the query runs, so its
        ' message boxes appear over it.
        RetrieveFloorSelectionInfo()
    End Sub

    ''' <summary>
    ''' Change the UI based on WhichView
    ''' </summary>
    ''' <param name="WhichView">1 - Selection by preset ; 2 - Selection by day
    ''' </param>
    ''' <remarks></remarks>
    Private Sub ChangeView(ByVal WhichView As Integer)

        Dim NewTitle As String = ""

        ' Any WhichView other than 1 or 2 leaves the designer layout unchanged.
        Select Case WhichView
            Case 1
                'Set the title
                Select Case WhichDay
                    Case 1 : NewTitle = FormTitle + "Monday Floor Selection"
                    Case 2 : NewTitle = FormTitle + "Tuesday Floor Selection"
                    Case 3 : NewTitle = FormTitle + "Wednesday Floor Selection"
                    Case 4 : NewTitle = FormTitle + "Thursday Floor Selection"
                    Case 5 : NewTitle = FormTitle + "Friday Floor Selection"
                    Case 6 : NewTitle = FormTitle + "Saturday Floor Selection"
                    Case 7 : NewTitle = FormTitle + "Sunday Floor Selection"
                    Case 8 : NewTitle = FormTitle + "Holiday Floor Selection"
                End Select
                Me.Text = NewTitle

                'Hide the Control panel
                spcFlrSelect_Control.Panel2Collapsed = True

                'Hide the selection text box
                spcFlrSel_Selection.Panel2Collapsed = True

                'Set the width to be 10 units wider than the floor selection 
                'datagridview minimum width
                Me.Width = 580

            Case 2
                'Set the title to Monday
                Me.Text = FormTitle + "Monday Floor Selection"

                'Show the control panel
                spcFlrSelect_Control.Panel2Collapsed = False

                'Show the selection panel
                spcFlrSel_Selection.Panel2Collapsed = False

                'Set the width to be 10 units wider than the floor selection 
                'datagridview minimum width + selection panel2 minimum size
                Me.Width = 752
                tsFlrSel_Prev.Enabled = False
                ' OK stays disabled until txtFlrSel_TextChanged finds all eight boxes filled.
                tsFlrSel_OK.Enabled = False

                'Set the current day to be 1
                CurrentSelectedDay = 1

        End Select

    End Sub

    ''' <summary>
    ''' Based on the mode of operation, populate the identified datagridview with the info
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RetrieveFloorSelectionInfo()
        Dim LSupportDB As clsDatabase
        Dim LSQLDataSet As DataSet
        Dim FloorsToInsert As Integer
        Dim DBConfig As New LORVARENSecureClientConfig()           'Retrieve critical information
        Dim ConfigFileInfo As LORVARENSecureClientConfig.LORVARENCliParam
        ConfigFileInfo = DBConfig.LoadConfigParam(Application.StartupPath) 'Load the parameters
        ' The tag is selected twice on purpose. Column 0 keeps the tag, and column 1 is
        ' overwritten row by row with the floor description for that tag.
        Dim SQLStr As String = "SELECT FlrSelTag AS [Floor Selection Tag], FlrSelTag AS [Selected Floors] FROM FlrSelection"
        LSQLDataSet = New DataSet()
        LSupportDB = New clsDatabase()
        LSupportDB.DBServer = DBPath

        ' Tags for levels above the building's top floor are left out of the list, and this is the
        ' first such level number.
        FloorsToInsert = ConfigFileInfo.BuildingFloor + 1

        Try

            If LSupportDB.ExecuteSQLTable(SQLStr, LSQLDataSet) = False Then
                MsgBox("Unable to load floor selection information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - RetrieveFloorSelectionInfo : Failed to retrieve info from FlrSelection table <" + SQLStr + ">")
                Exit Sub
            Else

                'Set the FloorSelTag to not be a buttoncell
                dgvFlrSel.Columns(0).DataPropertyName = LSQLDataSet.Tables(0).Columns(0).ColumnName

                If LSQLDataSet.Tables(0).Rows.Count > 0 Then

                    With LSQLDataSet.Tables(0)

                        Dim LastRow As Integer = .Rows.Count - 1

                        'At the same time, add additional floors for the floor selection
                        For i As Integer = 0 To LastRow
                            For j As Integer = 0 To .Columns.Count - 1

                                ' Only a run of consecutive level tags starting just above the
                                ' building's top floor is dropped. With BuildingFloor 10 the first
                                ' tag sought is "FS_Level11", then "FS_Level12" once that one is
                                ' removed, and so on. The number is padded to two digits, so 5
                                ' gives "FS_Level05".
                                If .Rows(i).Item(0).ToString.IndexOf("FS_Level" + String.Format("{0:00}", FloorsToInsert)) >= 0 Then
                                    'Increment floors to be added if there is a case
                                    FloorsToInsert += 1

                                    'Remove the row
                                    .Rows.RemoveAt(i)

                                    'Decrement the row count since reading occurs from 0
                                    '1 original row now is non existent
                                    i -= 1

                                    'Decrement the last row index so that the rowcount is proper
                                    '1 original row now is non existent
                                    LastRow -= 1

                                    ' The column loop is left for the removed row, and because i
                                    ' was stepped back, the row that slid into its place is read
                                    ' next.
                                    Exit For

                                ElseIf j = 1 Then
                                    ' Column 1 still holds the second copy of the tag, which is
                                    ' replaced here by its floor description.
                                    .Rows(i).Item(j) = GetDBFloors(Trim(CStr(.Rows(i).Item(j))))
                                Else
                                    .Rows(i).Item(j) = Trim(CStr(.Rows(i).Item(j)))
                                End If
                            Next

                            ' The For bound was fixed when the loop began, so after rows are
                            ' removed this check stops the loop at the shrunken last index instead
                            ' of reading past the end of the table.
                            If i = LastRow Then
                                Exit For
                            End If

                        Next

                    End With

                    dgvFlrSel.DataSource = LSQLDataSet.Tables(0)
                    ' MouseClick reads CurrentCell, so a cell is made current as soon as the grid
                    ' is filled.
                    dgvFlrSel.CurrentCell = dgvFlrSel.FirstDisplayedCell

                Else
                    MsgBox("No floor selection information were found in the database", MsgBoxStyle.Exclamation, FrmTitle)
                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - RetrieveFloorSelectionInfo : " + ex.Message)
        Finally
            ' Finally also runs after the Exit Sub above, so the connection is closed on every
            ' path.
            LSupportDB.Close()
        End Try

    End Sub

    ''' <summary>
    '''  Get the floors selected for the floor selection tag
    ''' </summary>
    ''' <returns>Returns the floor description of Flr01 and Flr02 (null - 0000000000000000000000000000000000000000000000000000000000000000)</returns>
    ''' <remarks></remarks>
    Private Function GetDBFloors(ByVal FloorSelectionTag As String) As String

        Dim DBString As String = "0000000000000000000000000000000000000000000000000000000000000000"
        Dim LSQLDataSet As String
        Dim LSQLReader As ArrayList
        Dim LSQLReaderInst() As String
        ' Single quotes in the tag are doubled so the tag stays one SQL string literal.
        LSQLDataSet = "SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = '" + Replace(FloorSelectionTag, "'", "''") + "'"
        LSQLReader = New ArrayList
        Dim LSupportDB As clsDatabase
        LSupportDB = New clsDatabase
        LSupportDB.DBServer = DBPath

        Try

            If LSupportDB.ExecuteSQLQuery(LSQLDataSet, LSQLReader) = False Then
                MsgBox("Unable to retrieve floor selection values from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - GetDBFloors : Failed to retrieve info from FlrSelection table <" + LSQLDataSet + ">")
            Else
                ' Only the first entry is used. It is split on "|", and Flr01 and Flr02 are joined
                ' so floor numbering runs on from Flr01 into Flr02. For example, if Flr01 is 32
                ' characters long, the first character of Flr02 is floor 33.
                If LSQLReader.Count > 0 Then

                    'To combine the floors, can only be done efficiently in a 2D array
                    LSQLReaderInst = Split(CStr(LSQLReader(0)), "|")

                    'Get all floors selected into string
                    DBString = GetFloorsValue(LSQLReaderInst(0) + LSQLReaderInst(1))

                End If
            End If

            ' If the query fails or finds no row, the initial DBString is returned unchanged, and
            ' the Catch returns the same value.
            Return DBString

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - GetDBFloors : " + ex.Message)
            Return DBString
        Finally
            LSupportDB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Convert the string taken from the database into the format that is used on the selection form
    ''' For example, 010101 -> 2, 4, 6
    ''' </summary>
    ''' <param name="FlrSel"></param>
    ''' <returns>Returns the floor description</returns>
    ''' <remarks></remarks>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String

        Dim ReturnStr As String = "0"
        Dim FlrSelStr As New ArrayList
        Dim LastNum As Integer = 0
        Dim RemainderStr As String = ""
        Dim StrDiff As Integer

        Try

            ' Each "1" marks a floor, numbered from 1 by its position in the string.
            For i As Integer = 0 To FlrSel.Length - 1
                If FlrSel(i) = "1" Then
                    FlrSelStr.Add(i + 1)
                End If
            Next

            If FlrSelStr.Count = 0 Then
                ' A pattern with no "1" in it returns "0".
                ReturnStr = 0
            End If

            ' Runs of consecutive floors collapse to "first-last". For example, "11101" gives
            ' floors 1, 2, 3 and 5 and returns "1-3, 5", while "0111" returns "2-4".
            For i As Integer = 0 To FlrSelStr.Count - 1

                If i = 0 Then
                    ReturnStr = FlrSelStr(i).ToString
                Else
                    StrDiff = CInt(FlrSelStr(i)) - CInt(FlrSelStr(i - 1))

                    If StrDiff = 1 Then
                        RemainderStr = CStr(FlrSelStr(i))

                        ' A run that reaches the last floor is closed here because no later gap
                        ' will close it.
                        If i = FlrSelStr.Count - 1 Then
                            ReturnStr += "-" + RemainderStr
                        End If
                    ElseIf StrDiff > 1 Then
                        If RemainderStr <> "" Then
                            ReturnStr += "-" + RemainderStr
                            RemainderStr = ""
                        End If

                        ReturnStr = ReturnStr + ", " & FlrSelStr(i)
                    End If

                End If
            Next

            Return ReturnStr

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - GetFloorsValue : " + ex.Message)
            Return ReturnStr
        End Try

    End Function

    ''' <summary>
    ''' Occurs when the user chooses a floor selection tag (RFP)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 1- Selection by preset : Return to closing form as OK 
    ''' 2- Selection based on day : Set value and move to next tab
    ''' </remarks>
    Private Sub dgvFlrSel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvFlrSel.MouseClick
        Try
            ' Only clicks on a cell in the tag column act. Clicks on the floor description column,
            ' on headers or on blank grid area are ignored.
            Dim Hit As DataGridView.HitTestInfo = dgvFlrSel.HitTest(e.X, e.Y)
            If Hit.Type <> DataGridViewHitTestType.Cell OrElse Hit.ColumnIndex > 0 Then
                Exit Sub
            End If

            ' In mode 1 the day is the WhichDay set by the caller before showing the dialog. In
            ' mode 2 it is the day currently being shown.
            If WhichMode = 1 Then
                UpdateAndClose(dgvFlrSel.CurrentCell.Value.ToString)
            ElseIf WhichMode = 2 Then
                'Work on the current day, based on the tab that is opened
                WhichDay = CurrentSelectedDay
                ' Writing into the day's box may enable OK once all eight boxes are filled. On the
                ' holiday the view stays where it is.
                SetFloorSelection(CStr(WhichDay), dgvFlrSel.CurrentCell.Value.ToString)

                'If it is the last day, don't move to next
                If CurrentSelectedDay <> 8 Then
                    tsFlrSel_Next.PerformClick()
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - dgvFlrSel_MouseClick : " + ex.Message)
        End Try
    End Sub

    Private Sub UpdateAndClose(ByVal WhichFloorSelection As String)
        ' The owner must be a frmFloorZone_Info. Any other owner makes CType throw, and no owner
        ' leaves OwnerForm as Nothing.
        Dim OwnerForm As frmFloorZone_Info = CType(Me.Owner, frmFloorZone_Info)
        OwnerForm.UpdateFloorZone(CStr(WhichDay), WhichFloorSelection)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Based on the textbox selected, set the value
    ''' </summary>
    ''' <param name="WhichDay"></param>
    ''' <param name="FloorSelectionTag"></param>
    ''' <remarks></remarks>
    Private Sub SetFloorSelection(ByVal WhichDay As String, ByVal FloorSelectionTag As String)
        Select Case WhichDay
            Case 1 : txtFlrSel_Mon.Text = FloorSelectionTag
            Case 2 : txtFlrSel_Tue.Text = FloorSelectionTag
            Case 3 : txtFlrSel_Wed.Text = FloorSelectionTag
            Case 4 : txtFlrSel_Thu.Text = FloorSelectionTag
            Case 5 : txtFlrSel_Fri.Text = FloorSelectionTag
            Case 6 : txtFlrSel_Sat.Text = FloorSelectionTag
            Case 7 : txtFlrSel_Sun.Text = FloorSelectionTag
            Case 8 : txtFlrSel_Hol.Text = FloorSelectionTag
        End Select
    End Sub

    Private Sub tsFlrSel_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFlrSel_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Occurs when the OKButton is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsFlrSel_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFlrSel_OK.Click

        Dim OwnerForm As frmFloorZone_Info = CType(Me.Owner, frmFloorZone_Info)
        Dim Counter As Integer = 1

        ' Days are sent to the owner as "1" to "8", meaning Monday to Sunday and then holidays,
        ' the same numbering as WhichDay.
        While Counter <= 8
            Select Case Counter
                Case 1 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Mon.Text)
                Case 2 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Tue.Text)
                Case 3 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Wed.Text)
                Case 4 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Thu.Text)
                Case 5 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Fri.Text)
                Case 6 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Sat.Text)
                Case 7 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Sun.Text)
                Case 8 : OwnerForm.UpdateFloorZone(CStr(Counter), txtFlrSel_Hol.Text)
            End Select
            Counter += 1
        End While
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Occurs when the next button is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsFlrSel_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFlrSel_Next.Click

        Dim NewTitle As String = FormTitle
        ' Next is disabled at day 8 and Prev at day 1, which keeps CurrentSelectedDay between 1
        ' and 8.
        CurrentSelectedDay += 1

        If CurrentSelectedDay > 1 Then
            tsFlrSel_Prev.Enabled = True
        End If

        Select Case CurrentSelectedDay
            Case 1 : NewTitle += "Monday Floor Selection"
            Case 2 : NewTitle += "Tuesday Floor Selection"
            Case 3 : NewTitle += "Wednesday Floor Selection"
            Case 4 : NewTitle += "Thursday Floor Selection"
            Case 5 : NewTitle += "Friday Floor Selection"
            Case 6 : NewTitle += "Saturday Floor Selection"
            Case 7 : NewTitle += "Sunday Floor Selection"
            Case 8
                NewTitle += "Holiday Floor Selection"
                'Disable the next button seeing we are at the last tab
                tsFlrSel_Next.Enabled = False
        End Select
        Me.Text = NewTitle
        LabelControl()
    End Sub

    ''' <summary>
    ''' Occurs when the prev button is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsFlrSel_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFlrSel_Prev.Click

        Dim NewTitle As String = FormTitle
        CurrentSelectedDay -= 1

        If CurrentSelectedDay < 8 Then
            tsFlrSel_Next.Enabled = True
        End If

        Select Case CurrentSelectedDay
            Case 1 : NewTitle += "Monday Floor Selection"

                'Disable the previous button seeing we are at the first tab
                tsFlrSel_Prev.Enabled = False

            Case 2 : NewTitle += "Tuesday Floor Selection"
            Case 3 : NewTitle += "Wednesday Floor Selection"
            Case 4 : NewTitle += "Thursday Floor Selection"
            Case 5 : NewTitle += "Friday Floor Selection"
            Case 6 : NewTitle += "Saturday Floor Selection"
            Case 7 : NewTitle += "Sunday Floor Selection"
            Case 8 : NewTitle += "Holiday Floor Selection"
        End Select
        Me.Text = NewTitle
        LabelControl()
    End Sub

    ''' <summary>
    ''' Occurs when a text is changed. Once all textboxes are filled, enable the ok button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtFlrSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlrSel_Fri.TextChanged, txtFlrSel_Hol.TextChanged, txtFlrSel_Mon.TextChanged, txtFlrSel_Sat.TextChanged, txtFlrSel_Sun.TextChanged, txtFlrSel_Thu.TextChanged, txtFlrSel_Tue.TextChanged, txtFlrSel_Wed.TextChanged

        ' Nothing here disables OK again. The boxes are read-only, so only SetFloorSelection
        ' changes them.
        If Not (txtFlrSel_Mon.Text = "" Or txtFlrSel_Tue.Text = "" Or txtFlrSel_Wed.Text = "" Or txtFlrSel_Thu.Text = "" Or txtFlrSel_Fri.Text = "" Or txtFlrSel_Sat.Text = "" Or txtFlrSel_Sun.Text = "" Or txtFlrSel_Hol.Text = "") Then
            tsFlrSel_OK.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Responsible for control which label color is on
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LabelControl()

        ' All labels are greyed first so that only the current day's label shows as enabled.
        lblFlrSel_Mon.Enabled = False
        lblFlrSel_Tue.Enabled = False
        lblFlrSel_Wed.Enabled = False
        lblFlrSel_Thu.Enabled = False
        lblFlrSel_Fri.Enabled = False
        lblFlrSel_Sat.Enabled = False
        lblFlrSel_Sun.Enabled = False
        lblFlrSel_Hol.Enabled = False

        Select Case CurrentSelectedDay
            Case 1 : lblFlrSel_Mon.Enabled = True
            Case 2 : lblFlrSel_Tue.Enabled = True
            Case 3 : lblFlrSel_Wed.Enabled = True
            Case 4 : lblFlrSel_Thu.Enabled = True
            Case 5 : lblFlrSel_Fri.Enabled = True
            Case 6 : lblFlrSel_Sat.Enabled = True
            Case 7 : lblFlrSel_Sun.Enabled = True
            Case 8 : lblFlrSel_Hol.Enabled = True
        End Select

    End Sub

End Class
