' Handles the card-editing side of the form: it reads a card serial from the encoder into the card
' number and PIN boxes, loads and guards the IMXcess floor-selection and management flags, builds
' the skip-APB choices, checks car-park accessibility, and loads and saves departments and
' positions. Each database helper makes its own clsDatabase on DBPath, reads rows as "|"-separated
' strings, and closes the connection in Finally. LoadIMXcessCardInfo records CurrentIMXCheck and
' CurrentIMXMgmt, which ChkCard_IMXcessMgmt_Click later compares against. checkCarParkACC sets
' CPAccess for chkCards_CPAccess_Click to read. LoadEncoderType sets EncoderType, which decides
' whether btnCards_GetCardNo does anything. LoadcbbSkipAPB must fill the combo before
' cbbSkipAPBStatus selects from it.
Imports cFile
Imports cIMXcess
Imports clsDB

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    Public Enum QueuePrio As Integer
        LowPrio = 1
        MedPrio = 3
        HghPrio = 5
    End Enum



    Public Delegate Sub SendCmdDelegate(ByVal str As String)

    Public Delegate Sub RefreshCardsInfoDelegate(ByVal Type As Integer, ByVal Value As String)
    'Type: 1 - Displaying Cards Info to the Screen

    Private Sub btnCards_GetCardNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_GetCardNo.Click

        Try
            ' An EncoderType of "0" is the value for which LoadEncoderType hides this button, so
            ' with no encoder the handler does nothing.
            If Me.EncoderType <> "0" Then

                Dim CardNo As String
                CardNo = GetCardSerialNo()
                ' GetCardSerialNo signals failure with an empty string; on success only the first
                ' "|"-separated field is used as the card number.
                If CardNo = "" Then
                    MsgBox("The card number cannot be retrieved.", MsgBoxStyle.Critical + vbOKOnly, Me.FrmTitle)
                    Exit Sub
                End If
                Dim strArr() As String
                strArr = Split(CardNo, "|")
                Me.txtCards_CardNo.Text = Trim(strArr(0))

                ' The PIN defaults to the last four characters of the card number, e.g. "12345678"
                ' gives "5678"; a number shorter than four characters makes Substring throw, and
                ' the Catch only logs it.
                Me.txtCards_PIN.Text = Trim(strArr(0)).Substring(strArr(0).Length - 4)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, " frmCards - btnCards_GetCardNo_Click : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Returns True only when the query finds at least one row linking this AccTag to a reader
    ''' whose ControllerType starts with "A". A failed query returns False after a message. No rows
    ''' or an exception falls through to the function's default value, which is also False.
    ''' </summary>
    Private Function RetrieveDoorAccessibility(ByVal AccTag As String) As Boolean

        Dim db As New clsDatabase
        db.DBServer = Me.DBPath
        Dim ds As New ArrayList
        Dim Sql As String
        ' Single quotes are doubled so the tag stays inside its SQL string literal.
        Sql = "SELECT Accessibility.AccTag FROM Accessibility INNER JOIN Reader " & _
              "ON Accessibility.DoorTag = Reader.ReaderTag " & _
              "WHERE Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' AND Reader.ControllerType LIKE 'A%'"
        Try
            If db.ExecuteSQLQuery(Sql, ds) = False Then
                MsgBox("Unable to retrieve the door accessibility.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - RetrieveDoorAccessibility :  " & _
                                "Failed to retrieve the door accessibility < " & Sql & " >")
                Return False
            Else
                If ds.Count > 0 Then
                    Return True
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - RetrieveDoorAccessibility : " & ex.Message)
        Finally
            ' Finally runs after either Return, so the connection is closed on every path.
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' The first query decides whether the card is an IMXcess card: any row in IMX_FlrSelection for
    ''' CardNo ticks chkCards_IMX and shows the first row's FlrSelTag. Only then does a second query
    ''' read the management flag and show ChkCard_IMXcessMgmt. If the first query fails, neither the
    ''' checkboxes nor the Current* fields are touched.
    ''' </summary>
    Private Sub LoadIMXcessCardInfo(ByVal CardNo As String)
        Dim Sql As String = Nothing
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath
        Dim ds As New ArrayList
        Try
            Sql = "SELECT IMX_FlrSelection.FlrSelTag FROM IMX_CardSerial INNER JOIN IMX_FlrSelection " & _
                     "ON IMX_CardSerial.CardNo = IMX_FlrSelection.CardNo WHERE " & _
                     " IMX_CardSerial.CardNo = '" & Replace(CardNo, "'", "''") & "'"
            If db.ExecuteSQLQuery(Sql, ds) = False Then
                MsgBox("Unable to retrieve IMXcess card number from the database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.FrmTitle)

            Else
                If ds.Count > 0 Then 'it is IMXcess/User card
                    Dim strArr() As String
                    strArr = Split(ds.Item(0), "|")
                    Me.chkCards_IMX.Checked = True
                    Me.txtCards_FlrSelTag.Text = strArr(0).Trim
                Else  'ds.Count <= 0 then
                    Me.chkCards_IMX.Checked = False
                    Me.txtCards_FlrSelTag.Text = ""
                End If
                ' This snapshot of the loaded state is kept so later edits can be compared with
                ' what was in the database.
                Me.CurrentIMXCheck = Me.chkCards_IMX.Checked

                If Me.chkCards_IMX.Checked = True Then
                    ds.Clear()
                    Dim IMXmgmt As String
                    Me.ChkCard_IMXcessMgmt.Visible = True ' used to set whether the card is an IMXcess management card
                    ' This query keys on the first cell of the grid's current row, not on CardNo,
                    ' so the selected grid row must be the card being loaded. A row with no
                    ' current row makes CurrentRow Nothing and ends in the Catch.
                    Sql = "SELECT  Cards.IMX_Mgmt, IMX_FlrSelection.FlrSelTag FROM  IMX_FlrSelection INNER JOIN" & _
                              " Cards ON  IMX_FlrSelection.CardNo = Cards.CardNo" & _
                              " WHERE Cards.CardNo = '" & Replace(Trim(Me.dgvCards_CardInfo.CurrentRow.Cells(0).Value), "'", "''") & "'"
                    If db.ExecuteSQLQuery(Sql, ds) = False Then
                        MsgBox("Unable to retrieve IMXcess floor selection info from the database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.FrmTitle)
                        LOG.WriteErrLog(0, "frmCards - LoadIMXcessCardInfo : Failed to retrieve info to IMX_FlrSelection table <" & Sql & ">")

                    Else
                        If ds.Count > 0 Then 'it is IMXcess/User card
                            Dim strArr() As String
                            strArr = Split(ds.Item(0), "|")
                            ' The first column of the row is Cards.IMX_Mgmt.
                            IMXmgmt = strArr(0).Trim
                            ' The management checkbox is set only when the IMXcess module is in
                            ' arrModule. Values other than "1" or "0" leave the checkbox as it
                            ' was, and CurrentIMXMgmt still takes whatever it shows.
                            If Me.arrModule.IndexOf("IMXcess") >= 0 Then
                                If IMXmgmt = "1" Then
                                    Me.ChkCard_IMXcessMgmt.Checked = True
                                ElseIf IMXmgmt = "0" Then
                                    Me.ChkCard_IMXcessMgmt.Checked = False
                                End If
                                ' CurrentIMXMgmt is the baseline ChkCard_IMXcessMgmt_Click uses to
                                ' spot a change from management card to normal card.
                                Me.CurrentIMXMgmt = Me.ChkCard_IMXcessMgmt.Checked
                            End If
                        End If
                    End If
                Else
                    Me.ChkCard_IMXcessMgmt.Visible = False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - LoadIMXcessCardInfo : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub ChkCard_IMXcessMgmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCard_IMXcessMgmt.Click

        ' The check runs only in edit mode "E" and only for a change from 1 to 0 against the
        ' loaded value. If IsIMXCardsINCardDB or IsIMXCardsINBlkDB reports the card, the tick is
        ' put back; in every other case the click stands.
        If Me.fCurrentCardMode = "E" Then
            If ChkCard_IMXcessMgmt.Checked = False And Me.CurrentIMXMgmt = True Then
                'new mgmt card status is 0 , original is 1 , mgment card changed to normal card
                If IsIMXCardsINCardDB(txtCards_CardNo.Text) Or IsIMXCardsINBlkDB(txtCards_CardNo.Text) Then
                    MsgBox("The current IMXcess Management Card <" & Trim(txtCards_CardNo.Text) & "> cannot change back to normal card as it is currently being used.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.FrmTitle)
                    Me.ChkCard_IMXcessMgmt.Checked = True
                Else
                End If
            Else
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the update command succeeds and False after a message when it fails. An
    ''' exception is logged and the function returns its default of False.
    ''' </summary>
    Private Function SetIMXmgmtToZero(ByVal CardNo As String) As Boolean
        Dim Sql As String
        Sql = "UPDATE Cards Set IMX_Mgmt = '0' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath
        Try
            If db.ExecuteSQLCommand(Sql) = False Then
                MsgBox("Unable to update the IMX_Management info from the database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - SetIMXMgmtToZero : Failed to update the IMX_Mgmt info < " & Sql & " >")
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SetIMXMgmtToZero : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function


    ''' <summary>
    ''' The list depends on the licensed modules. With CarParkLimit and car-park access ticked, only
    ''' "None" and "Car Park Device" are offered and SelectedAPB is not applied. Otherwise, with
    ''' LiftLimit, the skip-APB controls are hidden and the list stays empty. In any other case door
    ''' options are listed, plus car-park options when car-park access is ticked.
    ''' </summary>
    Private Sub LoadcbbSkipAPB(ByVal SelectedAPB As String)
        Me.cbbCard_SkipAPB.Items.Clear()
        If arrModule.IndexOf("CarParkLimit") >= 0 And Me.chkCards_CPAccess.Checked = True Then
            Me.cbbCard_SkipAPB.Items.Add("None")
            Me.cbbCard_SkipAPB.Items.Add("Car Park Device")

        ElseIf arrModule.IndexOf("LiftLimit") >= 0 Then
            Me.lblCard_SkipAPB.Visible = False
            Me.cbbCard_SkipAPB.Visible = False
            Me.btnCards_ResetSkipAPB.Visible = False

        Else
            If chkCards_CPAccess.Checked = True Then
                Me.cbbCard_SkipAPB.Items.Add("None")
                Me.cbbCard_SkipAPB.Items.Add("Door Device")
                Me.cbbCard_SkipAPB.Items.Add("Car Park Device")
                Me.cbbCard_SkipAPB.Items.Add("Car Park + Door Devices")

            Else
                Me.cbbCard_SkipAPB.Items.Add("None")
                Me.cbbCard_SkipAPB.Items.Add("Door Device")

            End If
            ' The requested selection is applied only in this branch; a value that is not in the
            ' list leaves the combo with no selection.
            Me.cbbCard_SkipAPB.SelectedItem = SelectedAPB
        End If
    End Sub

    ''' <summary>
    ''' Maps the card and car-park skip-APB flags onto a combo entry, e.g. CardAPB "1" with CPAPB
    ''' "0" selects "Door Device". The reset button is shown only for "0"/"0" when LiftLimit is not
    ''' licensed. Any other pair of values leaves the selection and the button as they were.
    ''' </summary>
    Private Sub cbbSkipAPBStatus(ByVal CardAPB As String, ByVal CPAPB As String)
        If CardAPB = "1" And CPAPB = "1" Then
            Me.cbbCard_SkipAPB.SelectedItem = "Car Park + Door Devices"
            Me.btnCards_ResetSkipAPB.Visible = False

        ElseIf CardAPB = "1" And CPAPB = "0" Then
            Me.cbbCard_SkipAPB.SelectedItem = "Door Device"
            Me.btnCards_ResetSkipAPB.Visible = False

        ElseIf CardAPB = "0" And CPAPB = "1" Then
            Me.cbbCard_SkipAPB.SelectedItem = "Car Park Device"
            Me.btnCards_ResetSkipAPB.Visible = False

        ElseIf CardAPB = "0" And CPAPB = "0" And arrModule.IndexOf("LiftLimit") < 0 Then
            Me.cbbCard_SkipAPB.SelectedItem = "None"
            Me.btnCards_ResetSkipAPB.Visible = True

        End If
    End Sub

    Private Sub chkCards_CPAccess_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCards_CPAccess.CheckedChanged
        ' Every toggle rebuilds the list, so any earlier skip-APB choice falls back to "None".
        LoadcbbSkipAPB("None")
    End Sub

    ''' <summary>
    ''' CPAccess is reset at each check. The result is Nothing if an exception is thrown.
    ''' </summary>
    Public Function checkCarParkACC()
        Dim sql As String
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath
        Dim dr As New ArrayList
        Dim r As Integer
        Dim CarParkAccTag() As String

        ' An accessibility tag counts as car-park capable when it has a reader of controller type
        ' 03, 06 or 09 and its SetNo is not 02.
        sql = " SELECT DISTINCT Accessibility.AccTag From Accessibility" & _
              " Inner Join Reader ON  Accessibility.DoorTag = Reader.ReaderTag " & _
              "WHERE (Reader.ControllerType ='03' Or Reader.ControllerType = '06' Or" & _
              " Reader.ControllerType = '09') AND Accessibility.SetNo <> '02'"

        CPAccess = False
        Try

            If db.ExecuteSQLQuery(sql, dr) = False Then
                MsgBox("Unable to check Car Park Accessibility ")
                ' A failed query returns False, because CPAccess was cleared just before.
                Return CPAccess
            Else
                If dr.Count > 0 Then
                    ' Each row is compared exactly, with no trimming, against the accessibility
                    ' text. The loop does not stop early, and once set, CPAccess stays True.
                    For r = 0 To dr.Count - 1
                        CarParkAccTag = Split(dr.Item(r), "|")
                        If txtCards_DoorAcc.Text = CarParkAccTag(0) Then

                            CPAccess = True
                        End If
                    Next
                End If
            End If

            Return CPAccess
        Catch ex As Exception

        End Try

    End Function

    Private Sub RetrieveDeptInfo()
        Dim sSQL As String = "SELECT DISTINCT DeptDesc, DeptTag FROM Department ORDER BY DeptDesc"
        Dim DStemp As New ArrayList
        Dim DS As New clsDatabase
        DS.DBServer = Me.DBPath
        Dim i As Integer

        Try
            If DS.ExecuteSQLQuery(sSQL, DStemp) = False Then
                MsgBox("Unable retrieve info from department.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - RetrieveDeptInfo : Failed to retrieve info from table Department <" & sSQL & ">")
                Exit Sub
            End If

            ' With no rows this declares an empty array. The tag list and the combo are cleared
            ' even then, so a department table with no rows leaves both empty.
            Dim arrDept(DStemp.Count - 1) As String
            Me.arrDeptTag.Clear()
            Me.cbbPersonnel_Department.Items.Clear()

            If DStemp.Count > 0 Then
                For i = 0 To DStemp.Count - 1
                    Dim strArr() As String
                    ' The first column is the description shown in the combo; the second is the
                    ' tag. arrDeptTag(i) therefore lines up with combo item i.
                    strArr = Split(DStemp.Item(i), "|")
                    arrDept(i) = Trim(strArr(0))
                    Me.arrDeptTag.Add(Trim(strArr(1)))

                Next

                ' Items are added only after the whole loop, so a row without a "|" throws, leaves
                ' the combo empty, and leaves arrDeptTag partly filled.
                Me.cbbPersonnel_Department.Items.AddRange(arrDept)
                Me.cbbPersonnel_Department.AutoCompleteCustomSource.Clear()
                Me.cbbPersonnel_Department.AutoCompleteCustomSource.AddRange(arrDept)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - RetrieveDeptInfo : " & ex.Message)
        Finally
            DS.Close()
        End Try
    End Sub

    Private Sub RetrievePostInfo()
        Dim sSQL As String = "SELECT DISTINCT PostDesc, PostTag FROM Position ORDER BY PostDesc"
        Dim DStemp As New ArrayList
        Dim DS As New clsDatabase
        DS.DBServer = Me.DBPath
        Dim i As Integer

        Try
            If DS.ExecuteSQLQuery(sSQL, DStemp) = False Then
                MsgBox("Unable rerieve info from position.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - RetrievePostInfo : Failed to retrieve info from table Position <" & sSQL & ">")
                Exit Sub
            End If

            ' Works the same way as the department load: arrPostTag(i) matches combo item i, and
            ' no rows leaves both empty.
            Dim arrPost(DStemp.Count - 1) As String
            Me.arrPostTag.Clear()
            Me.cbbPersonnel_Position.Items.Clear()

            If DStemp.Count > 0 Then
                For i = 0 To DStemp.Count - 1
                    Dim strArr() As String
                    strArr = Split(DStemp.Item(i), "|")
                    arrPost(i) = Trim(strArr(0))
                    Me.arrPostTag.Add(Trim(strArr(1)))
                Next
                Me.cbbPersonnel_Position.Items.AddRange(arrPost)
                Me.cbbPersonnel_Position.AutoCompleteCustomSource.Clear()
                Me.cbbPersonnel_Position.AutoCompleteCustomSource.AddRange(arrPost)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - RetrievePostInfo : " & ex.Message)
        Finally
            DS.Close()
        End Try
    End Sub

    Private Sub SaveDeptInfo(ByVal CmdMode As String, ByVal sDeptTag As String, ByVal sDeptDesc As String)
        Dim Sql As String = Nothing
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath

        Try
            ' "N" inserts the values in the table's column order, tag first, then description. "E"
            ' updates the row whose tag equals the new tag, so in effect only the description
            ' changes.
            Select Case CmdMode
                Case "N"
                    Sql = "INSERT INTO Department VALUES ('" & Replace(Trim(sDeptTag), "'", "''") & "', '" & Replace(Trim(sDeptDesc), "'", "''") & "')"
                Case "E"
                    Sql = "UPDATE Department SET DeptTag = '" & Replace(Trim(sDeptTag), "'", "''") & "', DeptDesc = '" & Replace(Trim(sDeptDesc), "'", "''") & "' WHERE DeptTag = '" & Replace(Trim(sDeptTag), "'", "''") & "'"
            End Select
            If db.ExecuteSQLCommand(Sql) = False Then
                MsgBox("Unable to save the info to database.", MsgBoxStyle.Critical + vbOKOnly, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - SaveDeptInfo : Failed to save info to Department table <" & Sql & ">")
            Else
                If CmdMode = "N" Then
                    MsgBox("New Department <" & Trim(sDeptTag) & "> created successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    ' The first AuditTrail argument is 2 for departments (3 in SavePostInfo), and
                    ' the second is 0 for a new record or 1 for an edit.
                    AuditTrail(2, 0, Trim(sDeptTag) & "")
                ElseIf CmdMode = "E" Then
                    MsgBox("<" & Trim(sDeptTag) & "> updated successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    AuditTrail(2, 1, Trim(sDeptTag) & "")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SaveDeptInfo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub SavePostInfo(ByVal CmdMode As String, ByVal sPostTag As String, ByVal sPostDesc As String)
        Dim Sql As String = Nothing
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath

        Try
            Select Case CmdMode
                Case "N"
                    ' The insert relies on Position having the tag column before the description
                    ' column.
                    Sql = "INSERT INTO Position VALUES ('" & Replace(Trim(sPostTag), "'", "''") & "', '" & Replace(Trim(sPostDesc), "'", "''") & "')"
                Case "E"
                    Sql = "UPDATE Position SET PostTag = '" & Replace(Trim(sPostTag), "'", "''") & "', PostDesc = '" & Replace(Trim(sPostDesc), "'", "''") & "' WHERE PostTag = '" & Replace(Trim(sPostTag), "'", "''") & "'"
            End Select
            If db.ExecuteSQLCommand(Sql) = False Then
                MsgBox("Unable to save the info to database.", MsgBoxStyle.Critical + vbOKOnly, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - SavePostInfo : Failed to save info to Position table <" & Sql & ">")
            Else
                If CmdMode = "N" Then
                    MsgBox("New position <" & Trim(sPostTag) & ">created successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    AuditTrail(3, 0, Trim(sPostTag) & "")
                ElseIf CmdMode = "E" Then
                    MsgBox(" <" & Trim(sPostTag) & "> updated successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    AuditTrail(3, 1, Trim(sPostTag) & "")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SavePostInfo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub LoadEncoderType()
        'Klocwork ID 3501
        'Same as frmMain.LoadEncoderType()
        Dim Sql As String = "SELECT EncoderType FROM SystemInformation"
        Dim ds As New ArrayList
        Dim db As New clsDatabase
        db.DBServer = Me.DBPath
        Dim init As Integer

        Try
            If db.ExecuteSQLQuery(Sql, ds) = False Then
                MsgBox("Unable to load Encoder Type from database", MsgBoxStyle.Critical + vbOKOnly, Me.FrmTitle)
                LOG.WriteErrLog(0, "frmCards - LoadEncoderType : Failed to retrieve information from SystemInformation table <" & Sql & ">")
            Else
                ' Only the first row is read. With no rows, EncoderType keeps whatever value it
                ' already had.
                If ds.Count > 0 Then
                    Dim strArr() As String = Split(ds.Item(0), "|")
                    EncoderType = Trim(strArr(0))
                End If

                If Me.EncoderType <> "0" Then
                    ' The stored type counts from 1 while InitEncoder takes a value one lower,
                    ' e.g. "2" becomes 1. A non-numeric type makes CInt throw into the Catch. A
                    ' nonzero result is turned into a message by ErrorVal.
                    init = InitEncoder(CInt(Me.EncoderType) - 1)
                    If Not init = 0 Then
                        MsgBox(ErrorVal(init), MsgBoxStyle.Exclamation + vbOKOnly, Me.FrmTitle)
                    End If
                Else
                    Me.btnCards_GetCardNo.Visible = False
                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadEncoderType : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub txtPersonnel_StfName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPersonnel_StfName.KeyPress

        ' Digit keys are swallowed so the name cannot contain numbers. Control keys such as
        ' Backspace are left untouched, and every other key passes through.
        If IsNumeric(e.KeyChar) = True Then
            e.Handled = True
        ElseIf Char.IsControl(e.KeyChar) = False Then
            e.Handled = False
        End If

    End Sub

    Private Sub chkCards_CPAccess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCards_CPAccess.Click
        If chkCards_CPAccess.Checked = True Then
            ' checkCarParkACC refreshes CPAccess before it is read below.
            Me.checkCarParkACC()
            ' Comparing a string with Nothing treats it as empty, so the warning is skipped when
            ' no accessibility has been chosen yet.
            If Me.txtCards_DoorAcc.Text <> Nothing Then
                If Me.CPAccess = False Then
                    MsgBox("Selected Accessibility does not support Car Park Access . Re-select the accessibility if you need Car Park Access.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Else

                End If

            End If

        Else

        End If

    End Sub
End Class
