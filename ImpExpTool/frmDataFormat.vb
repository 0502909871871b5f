' Collects a single staff card record on a form and writes it out as a CSV file with one header
' line and one data line. The caller must set DBPath and fill arrModule before the form loads. On
' load, the module names decide whether the lift and car park checkboxes show, and five lookup
' combo boxes are filled from the database. Saving checks the required fields, asks for a target
' file through ExportToLocation, and then writes with ExportData. ExportToLocation passes its
' results to ExportData through ExpFileName and DeleteExistingFile.
Imports clsLogs.clsLogs
Imports clsDB

Public Class frmDataFormat
    ''' <summary>
    ''' Database server given to each clsDatabase through DBServer. It is read during Load, so it
    ''' must be set before the form is shown.
    ''' </summary>
    Public DBPath As String
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"

    ''' <summary>
    ''' Target path set by ExportToLocation when the save dialog returns OK, and read by ExportData
    ''' to choose the output file.
    ''' </summary>
    Dim ExpFileName As String
    ''' <summary>
    ''' Set to True by ExportToLocation once the user agrees to overwrite. ExportData then deletes
    ''' the old file before it opens the file for appending.
    ''' </summary>
    Dim DeleteExistingFile As Boolean
    ''' <summary>
    ''' Module names checked in Load with exact string matches, so "Lift" and "LiftLimit" are
    ''' separate entries.
    ''' </summary>
    Public arrModule As New ArrayList

    ''' <summary>
    ''' The lift tag can only be picked while lift access is ticked. The save check also demands a
    ''' lift tag only in that case.
    ''' </summary>
    Private Sub chkImp_LiftAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImp_LiftAcc.CheckedChanged
        cbbImp_LiftAccTag.Enabled = chkImp_LiftAcc.Checked
    End Sub

    ''' <summary>
    ''' Lets digits and control keys such as Backspace through and swallows every other typed
    ''' character. For example, '7' is accepted, 'A' is blocked and Backspace still deletes.
    ''' </summary>
    Private Sub txtImp_CardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImp_CardNo.KeyPress
        Try
            Dim objTextbox As TextBox = CType(sender, TextBox)

            If IsNumeric(e.KeyChar) Then

                e.Handled = False
            Else
                If Not Char.IsControl(e.KeyChar) Then

                    e.Handled = True
                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - txtCards_CardNo_KeyPress : " & ex.Message)
        End Try
    End Sub

    Private Sub txtImp_CardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImp_CardNo.Leave
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first blank field, so only one error mark
    ''' shows at a time. Clear removes marks left from an earlier attempt. In VB a string compared
    ''' with Nothing equals "", so an empty box counts as blank, but a box holding only spaces does
    ''' not.
    ''' </summary>
    Private Sub tsbtnCard_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Save.Click
        ErrProviderIMP.Clear()
        If (txtImp_CardNo.Text = Nothing) Then 'CardNo Not Blank
            ErrProviderIMP.SetError(txtImp_CardNo, "Card number cannot be blank")

        ElseIf (txtImp_StfName.Text = Nothing) Then 'Staff Name Cannot blank
            ErrProviderIMP.SetError(txtImp_StfName, "Staff name cannot be blank")

        ElseIf (txtImp_StfNo.Text = Nothing) Then 'Staff No Cannot blank
            ErrProviderIMP.SetError(txtImp_StfNo, "Staff no cannot be blank")

        ElseIf (cbbImp_CardType.Text = Nothing) Then
            ErrProviderIMP.SetError(cbbImp_CardType, "Card type cannot be blank")

        ElseIf (cbbImp_Dept.Text = Nothing) Then
            ErrProviderIMP.SetError(cbbImp_Dept, "Department cannot be blank")

        ElseIf (cbbImp_Post.Text = Nothing) Then
            ErrProviderIMP.SetError(cbbImp_Post, "Position cannot be blank")

        ElseIf (cbbImp_DoorAccTag.Text = Nothing) Then
            ErrProviderIMP.SetError(cbbImp_DoorAccTag, "Door accessibility tag cannot be blank")

        ElseIf (cbbImp_LiftAccTag.Text = Nothing And chkImp_LiftAcc.Checked = True) Then
            ErrProviderIMP.SetError(cbbImp_LiftAccTag, "Lift accessibility tag cannot be blank")
        Else
            ' If the user cancels the dialog or declines to overwrite, the form stays open with
            ' the entered data kept. ExportData does not report failure, so the form closes after
            ' it runs even if writing fails.
            If ExportToLocation() = False Then Exit Sub
            ExportData()
            Me.Close()

        End If

    End Sub

    Private Sub tsbtnCard_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmDataFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' IndexOf returns -1 when no element equals the string, so either module name is enough to
        ' show the checkbox.
        If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
            chkImp_LiftAcc.Visible = True
        Else
            chkImp_LiftAcc.Visible = False
        End If

        If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
            chkImp_CPAcc.Visible = True
        Else
            chkImp_CPAcc.Visible = False
        End If

        ' Runs after the visibility setup. Every combo is filled whether or not its checkbox is
        ' visible.
        LoadDataFormat()

    End Sub

    ''' <summary>
    ''' Fills the card type combo. Each result row is split on "|" and only the first field is kept,
    ''' trimmed, so a row "Visitor | x" becomes "Visitor". The list is cleared first, so calling
    ''' again does not duplicate entries. When rows exist the first is selected, which lets the
    ''' blank-field check pass by default. With no rows the box stays empty and saving reports it
    ''' blank. Finally closes the connection even after the early Exit Sub.
    ''' </summary>
    Private Sub PopulateCardType()
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Try

            Dim SQL As String
            Dim Data As ArrayList
            Dim strArr_CardType() As String
            Dim strVal() As String
            SQL = "SELECT Distinct CardType FROM CardType ORDER BY CardType"
            Data = New ArrayList

            cbbImp_CardType.Items.Clear()
            If DB.ExecuteSQLQuery(SQL, Data) = False Then
                MsgBox("Unable to retrieve card type info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Failed to retrieve card type info from CardType table.<" & SQL & ">")
                Exit Sub
            Else
                If Data.Count > 0 Then
                    ReDim strArr_CardType(Data.Count - 1)
                    For nCount As Integer = 0 To Data.Count - 1
                        strVal = Split(Data.Item(nCount), "|")
                        strArr_CardType(nCount) = Trim(strVal(0))

                    Next
                    cbbImp_CardType.Items.AddRange(strArr_CardType)
                    cbbImp_CardType.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - PopulateCardType : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same query, split and select-first pattern as PopulateCardType, reading department tags.
    ''' </summary>
    Private Sub PopulateDept()
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Try

            Dim SQL As String
            Dim Data As ArrayList
            Dim strArr_Dept() As String
            Dim strVal() As String
            SQL = "SELECT DeptTag FROM Department ORDER BY DeptTag"
            Data = New ArrayList

            cbbImp_Dept.Items.Clear()
            If DB.ExecuteSQLQuery(SQL, Data) = False Then
                MsgBox("Unable to retrieve department info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Failed to retrieve department info from Department table.<" & SQL & ">")
                Exit Sub
            Else
                If Data.Count > 0 Then
                    ReDim strArr_Dept(Data.Count - 1)
                    For nCount As Integer = 0 To Data.Count - 1
                        strVal = Split(Data.Item(nCount), "|")
                        strArr_Dept(nCount) = Trim(strVal(0))

                    Next

                    cbbImp_Dept.Items.AddRange(strArr_Dept)
                    cbbImp_Dept.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - PopulateDept : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCardType, reading position tags.
    ''' </summary>
    Private Sub PopulatePost()
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Try

            Dim SQL As String
            Dim Data As ArrayList
            Dim strArr_Post() As String
            Dim strVal() As String
            SQL = "SELECT PostTag FROM Position ORDER BY PostTag"
            Data = New ArrayList

            cbbImp_Post.Items.Clear()
            If DB.ExecuteSQLQuery(SQL, Data) = False Then
                MsgBox("Unable to retrieve position info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Failed to retrieve position info from Position table.<" & SQL & ">")
                Exit Sub
            Else
                If Data.Count > 0 Then
                    ReDim strArr_Post(Data.Count - 1)
                    For nCount As Integer = 0 To Data.Count - 1
                        strVal = Split(Data.Item(nCount), "|")
                        strArr_Post(nCount) = Trim(strVal(0))

                    Next

                    cbbImp_Post.Items.AddRange(strArr_Post)
                    cbbImp_Post.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - PopulatePost : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCardType. DISTINCT keeps an accessibility tag from appearing more
    ''' than once in the door combo.
    ''' </summary>
    Private Sub PopulateDoorAcc()
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Try

            Dim SQL As String
            Dim Data As ArrayList
            Dim strArr_DoorAccTag() As String
            Dim strVal() As String
            SQL = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
            Data = New ArrayList

            cbbImp_DoorAccTag.Items.Clear()
            If DB.ExecuteSQLQuery(SQL, Data) = False Then
                MsgBox("Unable to retrieve accessibility info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Failed to retrieve accessibility info from Accessibility table.<" & SQL & ">")
                Exit Sub
            Else
                If Data.Count > 0 Then
                    ReDim strArr_DoorAccTag(Data.Count - 1)
                    For nCount As Integer = 0 To Data.Count - 1
                        strVal = Split(Data.Item(nCount), "|")
                        strArr_DoorAccTag(nCount) = Trim(strVal(0))

                    Next

                    cbbImp_DoorAccTag.Items.AddRange(strArr_DoorAccTag)
                    cbbImp_DoorAccTag.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - PopulateDoorAcc : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCardType, filling the lift tag combo. That combo stays disabled
    ''' until lift access is ticked.
    ''' </summary>
    Private Sub PopulateLiftAcc()
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Try

            Dim SQL As String
            Dim Data As ArrayList
            Dim strArr_LiftAccTag() As String
            Dim strVal() As String
            SQL = "SELECT LiftAccTag FROM LiftAccessibility ORDER BY LiftAccTag"
            Data = New ArrayList

            cbbImp_LiftAccTag.Items.Clear()
            If DB.ExecuteSQLQuery(SQL, Data) = False Then
                MsgBox("Unable to retrieve lift accessibility info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Failed to retrieve lift accessibility info from LiftAccessibility table.<" & SQL & ">")
                Exit Sub
            Else
                If Data.Count > 0 Then
                    ReDim strArr_LiftAccTag(Data.Count - 1)
                    For nCount As Integer = 0 To Data.Count - 1
                        strVal = Split(Data.Item(nCount), "|")
                        strArr_LiftAccTag(nCount) = Trim(strVal(0))

                    Next

                    cbbImp_LiftAccTag.Items.AddRange(strArr_LiftAccTag)
                    cbbImp_LiftAccTag.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - PopulateDoorAcc : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each populate call opens and closes its own connection and handles its own errors. A failure
    ''' in one shows a message, and the remaining lists are still loaded.
    ''' </summary>
    Private Sub LoadDataFormat()
        PopulateCardType()
        PopulateDept()
        PopulatePost()
        PopulateDoorAcc()
        PopulateLiftAcc()
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog returns OK and the file is new or the user agrees to
    ''' overwrite. Cancel shows a message and returns False. Any other dialog result reaches End
    ''' Function and returns the Boolean default, False. The file name is cleared first so the
    ''' dialog does not offer the previous choice.
    ''' </summary>
    Private Function ExportToLocation() As Boolean
        Dim SFDResult As DialogResult = Windows.Forms.DialogResult.Cancel

        sfdExpCard.FileName = ""
        SFDResult = sfdExpCard.ShowDialog

        If SFDResult = Windows.Forms.DialogResult.Cancel Then
            MsgBox("Export cancel!", MsgBoxStyle.Information, "")
            Return False
        ElseIf SFDResult = Windows.Forms.DialogResult.OK Then
            ExpFileName = sfdExpCard.FileName

            ' Answering No returns False without saving anything, and DeleteExistingFile keeps its
            ' current value.
            If My.Computer.FileSystem.FileExists(ExpFileName) Then
                If MsgBox("File already exist, do you want to overwrite?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "File Exists") = MsgBoxResult.Yes Then
                    DeleteExistingFile = True
                Else
                    Return False
                End If
            End If
            Return True
        End If

    End Function
    ''' <summary>
    ''' Writes the header and one data row. The StreamWriter is opened in append mode, which is why
    ''' an existing file the user chose to overwrite is deleted first. Without that, the new lines
    ''' would be added after the old contents.
    ''' </summary>
    Private Sub ExportData()
        Dim FileName As String = ""
        Dim sw As System.IO.StreamWriter = Nothing
        Dim StfTextData As String
        Dim AccTextData As String
        Dim IsSkipped As Integer

        Try
        If DeleteExistingFile Then
            My.Computer.FileSystem.DeleteFile(ExpFileName)
        End If


        If ExpFileName = "" Then
            FileName = Application.ExecutablePath & "\ExpCardData_" & Now.ToString("yyyyMMdd") & ".csv"
        Else
            FileName = ExpFileName
        End If

        sw = New System.IO.StreamWriter(FileName, True)
            ' 1 means yes and 0 means no. If neither radio button is checked, IsSkipped keeps its
            ' Integer default of 0.
            If rbtnImp_Yes.Checked = True Then
                IsSkipped = 1
            ElseIf rbtnImp_No.Checked = True Then
                IsSkipped = 0
            End If

            AccTextData = Nothing

            ' Ends with a comma to match the trailing comma in the header, so both lines end in an
            ' empty field.
            If chkImp_CPAcc.Checked = True Then
                AccTextData = "Yes,"
            Else
                AccTextData = "No,"
            End If
            ' Clears the lift tag so the lift column is empty when lift access is off, even though
            ' the combo still holds an earlier selection.
            If chkImp_LiftAcc.Checked = False Then
                cbbImp_LiftAccTag.Text = Nothing
            End If

            ' Twelve named columns. The data row below must keep the same order: card, staff no,
            ' name, start, expiry, door, type, skip, position, department, lift, car park.
            StfTextData = "Card No.,Staff No.,Staff Name,Date Joined,Expiry Date,Door Accessibility," & _
                        "Card Type,Skip APB,Position,Department,Lift Accessibility,Car Park Access,"

            sw.WriteLine(StfTextData)
            ' Dates are written as eight digits, year then month then day. The text fields are
            ' trimmed and joined with commas without quoting.
            StfTextData = Trim(txtImp_CardNo.Text) & "," & Trim(txtImp_StfNo.Text) & "," & Trim(txtImp_StfName.Text) & "," _
                    & Trim(dtpImp_SDate.Value.ToString("yyyyMMdd")) & "," & Trim(dtpImp_EDate.Value.ToString("yyyyMMdd")) & "," _
                    & Trim(cbbImp_DoorAccTag.Text) & "," & Trim(cbbImp_CardType.Text) & "," _
                    & IsSkipped & "," & Trim(cbbImp_Post.Text) & "," & Trim(cbbImp_Dept.Text) & "," _
                    & Trim(cbbImp_LiftAccTag.Text) & "," & AccTextData
            sw.WriteLine(StfTextData)
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDataFormat - ExportDate : " & ex.Message)
        Finally
            ' Runs on success and on failure, so the file is released even when an exception was
            ' only logged.
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
        End Try


    End Sub

End Class
