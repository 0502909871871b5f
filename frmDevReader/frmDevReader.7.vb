' Loads which unit numbers each terminal server already serves, checks a chosen unit number
' against those assignments, filters keystrokes in the reader text boxes, and writes default
' access records for the reader being set up. Every database helper creates its own
' clsDB.clsDatabase, points it at DBPath, doubles single quotes, runs one or more SQL statements,
' and reports a failure with a message box and an error log entry instead of returning it.
' CreDefDoorAcc writes three Accessibility rows keyed by the tag in txtDevRdr_RdrTag, and for lift
' readers first calls InsertTimeAcc. SaveFlrSetting creates thirty floor selections and zones
' named FS_LevelNN and FZ_VisitorLVNN, and SaveLiftAcc links a lift to those same tag names.
' LoadReaderTermSvrList fills the two parallel lists that CheckTermSvrReader reads by matching
' index.
Partial Public Class frmDevReader
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Rebuilds TermSvrRdrTagList and TermSvrRdrUnitList so that index i in both lists describes the
  ''' same Reader row: its terminal server tag and its unit number. If the query fails, the lists
  ''' are not cleared and keep their earlier contents.
  ''' </summary>
  Private Sub LoadReaderTermSvrList()
    Const strSQL As String = "SELECT TermSvrTag, UnitNo FROM Reader WHERE TermSvrTag <> ''"

    Dim strReader(), strList() As String
    ' ExecuteSQLQuery fills this with one string per row, with the selected columns joined by "|".
    Dim RS As New ArrayList
    Dim TermSvr_DB As New clsDB.clsDatabase

    TermSvr_DB.DBServer = DBPath

    Try
      If (TermSvr_DB.ExecuteSQLQuery(strSQL, RS) = False) Then
        MsgBox("Unable to load terminal server reader list", MsgBoxStyle.OkOnly, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - LoadReaderTermSvrList : " & "Failed to retrieve info from Reader table <" & strSQL & ">")
      Else
        ' Both lists are cleared together so that their indexes stay paired.
        TermSvrRdrTagList.Clear()
        TermSvrRdrUnitList.Clear()

        If (RS.Count > 0) Then
          ReDim strReader(RS.Count - 1)
          ReDim strList(RS.Count - 1)
          For nLoop As Integer = 0 To RS.Count - 1
            ' The first part is the tag and the second part is the unit number. A row without a
            ' "|" throws here; the exception is caught and logged after the lists have already
            ' been cleared.
            Dim strSplit() As String = Split(RS(nLoop), "|")
            If (TermSvrRdrTagList.IndexOf(strSplit(0)) < 0) Then
              strReader(nLoop) = strSplit(0).Trim()
              strList(nLoop) = strSplit(1).Trim()
            End If
          Next

          ' Both arrays have one slot per row and are added in the same order, which keeps the tag
          ' and unit entries aligned by index.
          TermSvrRdrTagList.AddRange(strReader)
          TermSvrRdrUnitList.AddRange(strList)

        End If
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - LoadReaderTermSvrList : " & Exp.Message)
    Finally
      ' Runs on success, on query failure and on exception, so the connection object is closed on
      ' every path.
      TermSvr_DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Looks up the unit number already stored for the terminal server chosen in cboDevRdr_TS, places
  ''' it in a block of 16 units (1-16, 17-32, 33-48, 49-64), and requires nudDevRdr_UnitNo to fall
  ''' in the same block. For example, a stored unit of 20 selects block 17-32, so an entered unit of
  ''' 5 is rejected and 25 is accepted. The function returns True when the list is empty, when the
  ''' server has no stored entry, or when the stored unit is above 64.
  ''' </summary>
  Private Function CheckTermSvrReader() As Boolean
    Try
      If (TermSvrRdrUnitList.Count > 0) Then
        If (TermSvrRdrTagList.IndexOf(cboDevRdr_TS.SelectedItem.ToString()) >= 0) Then
          ' The first matching branch decides the block. Only an upper bound is needed here,
          ' because units below 1 fall into this branch too.
          If (TermSvrRdrUnitList(TermSvrRdrTagList.IndexOf(cboDevRdr_TS.SelectedItem.ToString())) <= 16) Then 'Unit No 1 - 16 Group 1
            If (nudDevRdr_UnitNo.Value > 16) Then
              MsgBox("Selected terminal server is being used by controller from 1 to 16" & vbCr & "Please select another terminal server", MsgBoxStyle.OkOnly, FrmTitle)
              Return False
            End If
          ElseIf (TermSvrRdrUnitList(TermSvrRdrTagList.IndexOf(cboDevRdr_TS.SelectedItem.ToString())) <= 32) Then 'Unit No 17 - 32, Group 2
            If ((nudDevRdr_UnitNo.Value < 17) Or (nudDevRdr_UnitNo.Value > 32)) Then
              MsgBox("Selected terminal server is being used by controller from 17 to 32" & vbCr & "Please select another terminal server", MsgBoxStyle.OkOnly, FrmTitle)
              Return False
            End If
          ElseIf (TermSvrRdrUnitList(TermSvrRdrTagList.IndexOf(cboDevRdr_TS.SelectedItem.ToString())) <= 48) Then 'Unit No 33 - 48, Group 3
            If ((nudDevRdr_UnitNo.Value < 33) Or (nudDevRdr_UnitNo.Value > 48)) Then
              MsgBox("Selected terminal server is being used by controller from 33 to 48" & vbCr & "Please select another terminal server", MsgBoxStyle.OkOnly, FrmTitle)
              Return False
            End If
          ElseIf (TermSvrRdrUnitList(TermSvrRdrTagList.IndexOf(cboDevRdr_TS.SelectedItem.ToString())) <= 64) Then 'Unit No 49 - 64, Group 4
            ' In the last block only the lower bound is tested. With a stored unit of 50, an
            ' entered 40 is rejected.
            If (nudDevRdr_UnitNo.Value < 49) Then
              MsgBox("Selected terminal server is being used by controller from 49 to 64" & vbCr & "Please select another terminal server", MsgBoxStyle.OkOnly, FrmTitle)
              Return False
            End If
          End If
        End If
      End If

      Return True

    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - CheckTermSvrReader : " & Exp.Message)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' Leaves a key through when IsNumeric accepts it and its Val lies between 0 and 99. A single
  ''' character gives a Val of at most 9, so the 99 limit never caps the field's value.
  ''' </summary>
  Private Sub txtBoxNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
  Handles txtDevRdr_EventDuration.KeyPress, txtDevRdr_DOT.KeyPress, txtDevRdr_LRTime.KeyPress
    If ((IsNumeric(e.KeyChar) And Val(e.KeyChar) <= 99 And Val(e.KeyChar) >= 0) = True) Then
      e.Handled = False
    Else
      ' Control keys such as Backspace are not marked handled, so editing still works.
      If (Char.IsControl(e.KeyChar) <> True) Then e.Handled = True
    End If

  End Sub

  ''' <summary>
  ''' The reader tag may contain only letters, digits and underscores, plus control keys for
  ''' editing.
  ''' </summary>
  Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
  Handles txtDevRdr_RdrTag.KeyPress
    If ((e.KeyChar = "_") Or Char.IsLetterOrDigit(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True) Then
      e.Handled = False
    Else
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' Adds one Accessibility row that links AccTag to DoorTag. The VALUES list has no column names,
  ''' so it depends on the table's column order: tag, door, status, description.
  ''' </summary>
  Private Sub InsertDefDoorAcc(ByVal AccTag As String, ByVal DoorTag As String, ByVal Description As String)
    Dim DB As New clsDB.clsDatabase
    DB.DBServer = DBPath

    Dim strAccStatus As String
    Dim strSQL As String = Nothing
    ' The status is "02" only for "NO ACC". "FREE ACC" and every other tag get "01".
    strAccStatus = "01"

    Try
      If AccTag = "FREE ACC" Then
        strAccStatus = "01"
      ElseIf AccTag = "NO ACC" Then
        strAccStatus = "02"
      Else
        strAccStatus = "01"
      End If

      ' Doubling quotes keeps each value inside its SQL string literal.
      AccTag = Replace(AccTag, "'", "''")
      DoorTag = Replace(DoorTag, "'", "''")
      Description = Replace(Description, "'", "''")
      strSQL = "INSERT INTO Accessibility VALUES ('" & AccTag & "', '" & DoorTag & "', '" & strAccStatus & "', '" & Description & "')"

      If (DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unabled to insert accessibility info to database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertDefDoorAcc : " & "Failed to insert info to Accessibility table <" & strSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      ' This local LOG hides the class-level LOG inside the Catch block, and the exception message
      ' is written through the new clsLogs instance.
      Dim LOG = New clsLogs.clsLogs
      LOG.WriteErrLog(0, "frmDevReader - InsertDefDoorAcc : " & Exp.Message)
    Finally
      DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Picks a category tag and descriptions from the reader type, then writes three Accessibility
  ''' rows for the current reader tag: the category tag, FREE ACC (status 01) and NO ACC (status
  ''' 02). True only means that a category matched. Insert failures are handled inside
  ''' InsertDefDoorAcc and do not change the result, and an exception returns the default False.
  ''' </summary>
  Private Function CreDefDoorAcc(ByVal ReaderType As String) As Boolean
    Try
      Dim strAccTag As String = Nothing
      Dim strAccDesc As String = Nothing

      Dim strDoorTag As String = txtDevRdr_RdrTag.Text.Trim()
      Dim bCreate As Boolean = False
      Dim FreeAccTag As String = Nothing
      Dim NoAccTag As String = Nothing
      Dim strFreeDesc As String = ""
      Dim strNoDesc As String = ""

      ''DOOR
      If (sReaderType(ReaderType) = "Door" Or sReaderType(ReaderType) = "MF" Or ReaderType = "MFD200") Then
        ' Because this first branch also tests for "MF", a reader whose sReaderType is "MF" is
        ' always handled as a door and never reaches the car park or lift branches.
        strAccTag = "DAC ACC"
        strAccDesc = "The current default door accessibility is created for door and it cannot be removed or deleted. All the default door accessiblity is FREE ACCESS"
        FreeAccTag = "FREE ACC" 'AccTag, door, accessibility
        strFreeDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is FREE ACCESS"
        NoAccTag = "NO ACC"
        strNoDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is NO ACCESS"
        bCreate = True
        ''CPASS
      ElseIf (sReaderType(ReaderType) = "CarPark" Or sReaderType(ReaderType) = "MF" Or ReaderType = "MFC300") Then
        strAccTag = "CPA ACC"
        strAccDesc = "The current default door accessibility is created for car park and it cannot be removed or deleted. All the default door accessiblity is FREE ACCESS"
        FreeAccTag = "FREE ACC" 'AccTag, door, accessibility
        strFreeDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is FREE ACCESS"
        NoAccTag = "NO ACC"
        strNoDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is NO ACCESS"
        bCreate = True
      ElseIf sReaderType(ReaderType) = "Lift" Or sReaderType(ReaderType) = "MF" Or ReaderType = "MFL500" Then
        strAccTag = "LAC ACC"
        strAccDesc = "The current default door accessibility is created for lift and it cannot be removed or deleted. All the default door accessiblity is FREE ACCESS"
        FreeAccTag = "FREE ACC" 'AccTag, door, accessibility
        strFreeDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is FREE ACCESS"
        NoAccTag = "NO ACC"
        strNoDesc = "The current default accessibility is created for car park and door and it cannot be removed or deleted. All the default car park and door accessibility is NO ACCESS"
        bCreate = True
        ' Lift readers also get the visitor time accessibility row. This runs before the three
        ' default rows below.
        InsertTimeAcc()
      End If


      ' An unmatched reader type writes nothing.
      If (bCreate = False) Then Return False

      Call InsertDefDoorAcc(strAccTag, strDoorTag, strAccDesc)
      Call InsertDefDoorAcc(FreeAccTag, strDoorTag, strFreeDesc)
      Call InsertDefDoorAcc(NoAccTag, strDoorTag, strNoDesc)

      Return True
    Catch Exp As Exception
      Dim LOG = New clsLogs.clsLogs
      LOG.WriteErrLog(0, "frmDevReader - CreDefDoorAcc : " & Exp.Message)
    End Try

  End Function

  ''' <summary>
  ''' Turns a "|"-separated list of floors or "a-b" ranges into a 64-character bitmap, where
  ''' character n is "1" when floor n is selected. For example, "1|3-5" gives "10111" followed by 59
  ''' zeros. Any invalid input returns "", which callers treat as nothing to store.
  ''' </summary>
  Private Function SetFloorsValue(ByVal FlrValue As String) As String
    Dim strValue As String = ""
    ' The array has indexes 0 to 64. Index 0 is never used, so floor numbers index it directly.
    Dim bFlrValue(64) As Boolean

    Dim strNumbers() As String = Split(FlrValue, "|")

    Try
      For nLoop As Integer = 0 To strNumbers.Length - 1
        If InStr(strNumbers(nLoop), "-") > 0 Then
          Dim strSelNumbers() As String = Split(strNumbers(nLoop), "-")
          Dim nStartNo, nEndNo As Integer
          nStartNo = CInt(strSelNumbers(0).ToString())
          nEndNo = CInt(strSelNumbers(1).ToString())
          ' Both ends of a range must be between 1 and 64. If the start is greater than the end,
          ' the loop below does not run and no floors are set.
          If (nStartNo < 1 Or nStartNo > 64 Or nEndNo < 1 Or nEndNo > 64) Then
            MsgBox("Each numbers must in between 1 - 64", MsgBoxStyle.OkOnly, FrmTitle)
            Return ""
          End If
          For nNo As Integer = nStartNo To nEndNo
            bFlrValue(nNo) = True
          Next
        Else
          ' CDbl accepts fractions, so "2.5" passes this test and CInt then rounds it to floor 2.
          If (CDbl(strNumbers(nLoop)) < 1 Or CDbl(strNumbers(nLoop)) > 64) Then
            MsgBox("Each numbers must in between 1 - 64", MsgBoxStyle.OkOnly, FrmTitle)
            Return ""
          Else
            bFlrValue(CInt(strNumbers(nLoop))) = True
          End If
        End If
      Next
    Catch Exp As Exception
      ' Non-numeric parts, including an empty part from an input like "1||2", make CInt or CDbl
      ' throw and end here.
      MsgBox("Invalid Input", MsgBoxStyle.OkOnly, FrmTitle)
      Return ""
    End Try

    ' Lets the form process pending messages before the bitmap is built.
    Application.DoEvents()
    For nIndex As Integer = 1 To 64
      If bFlrValue(nIndex) = True Then
        strValue = strValue & "1"
      Else
        strValue = strValue & "0"
      End If
    Next

    Return strValue

  End Function

  ''' <summary>
  ''' Stores the bitmap for SelFloorValue under strFlrSelTag. Floors 1-32 go into one column and
  ''' floors 33-64 into the next, and the last two columns are empty.
  ''' </summary>
  Private Sub InsertFlrSelection(ByVal strFlrSelTag As String, ByVal SelFloorValue As String)
    Dim strFlrSel As String = SetFloorsValue(SelFloorValue)
    Dim strFlrSelVal1 As String = Mid$(strFlrSel, 1, 32)
    Dim strFlrSelVal2 As String = Mid$(strFlrSel, 33, 32)

    Dim FlrSel_DB As New clsDB.clsDatabase
    FlrSel_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Try
      strFlrSelTag = Replace(strFlrSelTag, "'", "''")
      ' The SQL is built only when the floor bitmap is valid. Otherwise strSQL stays empty.
      If (strFlrSel <> "") Then
        ' The insert runs only when the tag does not exist yet, so an existing selection keeps its
        ' stored floors and repeated calls add no duplicates.
        strSQL = "IF (SELECT COUNT(*) FROM FlrSelection WHERE FlrSelTag = '" & strFlrSelTag & "') =0 " &
          "BEGIN " &
          "INSERT INTO FlrSelection " &
          "VALUES ('" & strFlrSelTag & "', '" & strFlrSelVal1 & "', '" & strFlrSelVal2 & "', " &
          "'', '') " &
          "END"
      End If

      If (FlrSel_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to add visitor floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertFlrSelection : " & "Failed to insert info to FlrSelection table <" & strSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - InsertVisitorFlrSelection : " & Exp.Message)
    Finally
      FlrSel_DB.Close()
    End Try

  End Sub

  ''' <summary>
  ''' Creates a floor zone whose eight selection columns all point to the same floor selection tag.
  ''' Nothing is written if the zone tag already exists.
  ''' </summary>
  Private Sub InsertFlrZone(ByVal strFlrZoneTag As String, ByVal strFlrSelTag As String)

    Dim FlrZone_DB As New clsDB.clsDatabase
    FlrZone_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Try
      strFlrZoneTag = Replace(strFlrZoneTag, "'", "''")
      strFlrSelTag = Replace(strFlrSelTag, "'", "''")
      strSQL = "IF (SELECT COUNT(*) FROM FlrZone WHERE FlrZoneTag = '" & strFlrZoneTag & "') =0 " &
          "BEGIN " &
          "INSERT INTO FlrZone " &
          "VALUES ('" & strFlrZoneTag & "', '" & strFlrSelTag & "', '" & strFlrSelTag & "', '" & strFlrSelTag & "', '" & strFlrSelTag & "', " &
          "'" & strFlrSelTag & "', '" & strFlrSelTag & "', '" & strFlrSelTag & "', '" & strFlrSelTag & "') " &
          "END"

      If (FlrZone_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to add visitor floor zone into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertFlrZone : " & "Failed to insert info to FlrZone table <" & strSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader() - InsertVisitorFlrZone(): " & Exp.Message)
    Finally
      FlrZone_DB.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Links a lift to a floor selection under a set number. The row is inserted only when that exact
  ''' lift, tag and set number combination is not already present.
  ''' </summary>
  Private Sub InsertLiftFlrSelection(ByVal strLiftTag As String, ByVal strFlrSelTag As String, ByVal strLiftSelSetNo As String)
    Dim FlrSel_DB As New clsDB.clsDatabase
    FlrSel_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Try
      strLiftTag = Replace(strLiftTag, "'", "''")
      strFlrSelTag = Replace(strFlrSelTag, "'", "''")
      strLiftSelSetNo = Replace(strLiftSelSetNo, "'", "''")
      strSQL = "IF (SELECT COUNT(*) FROM LiftFlrSelection WHERE LiftTag = '" & strLiftTag & "' " &
        "AND FlrSelTag = '" & strFlrSelTag & "' AND LiftSelSetNo = '" & strLiftSelSetNo & "') = 0 " &
        "BEGIN " &
        "INSERT INTO LiftFlrSelection " &
        "VALUES ('" & strLiftTag & "', '" & strFlrSelTag & "', '" & strLiftSelSetNo & "') " &
        "END"
      If (FlrSel_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to add lift floor selection into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertLiftFlrSelection : " & "Failed to insert info to LiftFlrSelection table <" & strSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - InsertLiftFlrSelection : " & Exp.Message)
    Finally
      FlrSel_DB.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Links a lift to a floor zone under a zone set number, and skips the insert when the same
  ''' combination is already stored.
  ''' </summary>
  Private Sub InsertLiftFlrZone(ByVal strLiftTag As String, ByVal strLiftZoneSetNo As String, ByVal strFlrZoneTag As String)
    Dim FlrZone_DB As New clsDB.clsDatabase
    FlrZone_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Try
      strLiftTag = Replace(strLiftTag, "'", "''")
      strLiftZoneSetNo = Replace(strLiftZoneSetNo, "'", "''")
      strFlrZoneTag = Replace(strFlrZoneTag, "'", "''")
      strSQL = "IF (SELECT COUNT(*) FROM LiftFlrZone WHERE LiftTag = '" & strLiftTag & "' " &
        "AND LiftZoneSetNo = '" & strLiftZoneSetNo & "' " &
        "AND FlrZoneTag = '" & strFlrZoneTag & "') = 0 " &
        "BEGIN " &
        "INSERT INTO LiftFlrZone " &
        "VALUES ('" & strLiftTag & "', '" & strLiftZoneSetNo & "', '" & strFlrZoneTag & "') " &
        "END"

      If (FlrZone_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to add lift floor zone into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertLiftFlrZone : " & "Failed to insert info to LiftFlrZone table <" & strSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - InsertFlrZone : " & Exp.Message)
    Finally
      FlrZone_DB.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Adds a LiftAccessibility row that binds the access tag to a lift's zone set, and then makes
  ''' sure the same tag is listed in Visitor_LiftAccessibility.
  ''' </summary>
  Private Sub InsertFlrAcc(ByVal strLiftAccTag As String, ByVal strLiftTag As String, ByVal strLiftZoneSetNo As String, ByVal strDesc As String)
    Dim FlrAcc_DB As New clsDB.clsDatabase
    FlrAcc_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Dim strVisSQL As String = ""

    Try
      strLiftAccTag = Replace(strLiftAccTag, "'", "''")
      strLiftTag = Replace(strLiftTag, "'", "''")
      strLiftZoneSetNo = Replace(strLiftZoneSetNo, "'", "''")
      strDesc = Replace(strDesc, "'", "''")
      ' Unlike the visitor insert, this insert has no existence check.
      strSQL = "INSERT INTO LiftAccessibility VALUES ('" & strLiftAccTag & "', '" & strLiftTag & "', '" & strLiftZoneSetNo & "', '" & strDesc & "')"
      strVisSQL = "IF (SELECT COUNT(*) FROM Visitor_LiftAccessibility WHERE LiftAccTag = '" & strLiftAccTag & "') =0 " &
        "BEGIN " &
        "INSERT INTO Visitor_LiftAccessibility " &
        "VALUES ('" & strLiftAccTag & "') " &
        "END"

      If (FlrAcc_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to insert lift accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertFlrAcc : " & "Failed to insert info to LiftAccessibility table <" & strSQL & ">")
        Exit Sub
      End If

      ' Runs only after the first insert succeeded. An earlier failure exits before this
      ' statement.
      If (FlrAcc_DB.ExecuteSQLCommand(strVisSQL) = False) Then
        MsgBox("Unable to insert visitor lift accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertFlrAcc : " & "Failed to insert info to Visitor_LiftAccessibility table <" & strVisSQL & ">")
        Exit Sub
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - InsertFlrAcc : " & Exp.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Makes sure the fixed VST_TimeAcc tag exists in Visitor_DoorAccessibility, then adds an
  ''' Accessibility row with that tag for the current reader tag. It gets status "01", because only
  ''' "NO ACC" receives "02".
  ''' </summary>
  Private Sub InsertTimeAcc()
    Dim Time_DB As New clsDB.clsDatabase
    Time_DB.DBServer = DBPath

    Dim strSQL As String = ""
    Dim strDesc As String = Nothing
    Try
      ''INSERT VISITOR DOOR ACCESSIBILITY INTO DATABASE IF NOT EXISTS
      strSQL = "IF (SELECT COUNT(*) FROM Visitor_DoorAccessibility WHERE AccTag = 'VST_TimeAcc') = 0 " &
        "BEGIN " &
        "INSERT INTO Visitor_DoorAccessibility " &
        "VALUES ('VST_TimeAcc') " &
        "END"
      If (Time_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to insert visitor time accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - InsertTimeAcc : " & "Failed to insert info to Visitor_DoorAccessibility table <" & strSQL & ">")
        Exit Sub
      End If

      strDesc = "The current default door accessibility is created for visitor lift and it cannot be removed or deleted. All the default door accessiblity is FREE ACCESS"
      ' This row is written only when the visitor entry above succeeded. A failure there exits
      ' first.
      Call InsertDefDoorAcc("VST_TimeAcc", txtDevRdr_RdrTag.Text.Trim, strDesc)
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - InsertTimeAcc : " & Exp.Message)
    Finally
      Time_DB.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Creates thirty single-floor selections and zones. Level n selects only floor n; for example, n
  ''' = 7 gives tag FS_Level07 with only character 7 of the bitmap set, and zone FZ_VisitorLV07
  ''' points to it.
  ''' </summary>
  Private Sub SaveFlrSetting()
    Try
      Dim strFlrSelTag, strFlrZoneTag, strFlrSelNo As String

      For nFlrSelNum As Integer = 1 To 30
        ' The format "00" pads to two digits, so 7 becomes "07". This keeps tags such as
        ' FS_Level07 identical to the ones SaveLiftAcc builds.
        strFlrSelNo = String.Format("{0:00}", nFlrSelNum)
        strFlrSelTag = "FS_Level" & strFlrSelNo
        strFlrZoneTag = "FZ_VisitorLV" & strFlrSelNo
        ''PART -1-
        InsertFlrSelection(strFlrSelTag, nFlrSelNum)
        InsertFlrZone(strFlrZoneTag, strFlrSelTag)
        Application.DoEvents()
      Next
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - SaveFlrSetting : " & Exp.Message)
    End Try

  End Sub

  ''' <summary>
  ''' Links the lift tag to each of the thirty level selections and zones and gives each level an
  ''' FlrAcc_LevelNN accessibility, then adds the fixed sets "01" for all floors and "02" for no
  ''' floors.
  ''' </summary>
  Private Sub SaveLiftAcc(ByVal strLiftTag As String)
    Try
      Dim strAccTag, strAccDesc, strLiftZoneNo, strLiftSelNo, strFlrSelTag, strFlrZoneTag, strFlrSelNo As String

      For nFlrSelNum As Integer = 1 To 30
        strFlrSelNo = String.Format("{0:00}", nFlrSelNum)
        ' The selection set number and the zone set number get the same value, StartSysDefine + n,
        ' so the accessibility row for level n points at the zone set that holds level n.
        strLiftZoneNo = StartSysDefine + nFlrSelNum
        strLiftSelNo = StartSysDefine + nFlrSelNum
        strFlrZoneTag = "FZ_VisitorLV" & strFlrSelNo
        strFlrSelTag = "FS_Level" & strFlrSelNo
        strAccTag = "FlrAcc_Level" & strFlrSelNo
        strAccDesc = "Only floor" & strFlrSelNo & " can be access."
        ''PART -2-
        InsertLiftFlrSelection(strLiftTag, strFlrSelTag, strLiftSelNo)
        InsertLiftFlrZone(strLiftTag, strLiftZoneNo, strFlrZoneTag)
        InsertFlrAcc(strAccTag, strLiftTag, strLiftZoneNo, strAccDesc)
      Next

      ''01 - ALL FLOORS
      ''02 - NO FLOORS
      InsertLiftFlrSelection(strLiftTag, "AllFloors", "01")
      InsertLiftFlrSelection(strLiftTag, "NoFloors", "02")
      InsertLiftFlrZone(strLiftTag, "01", "AllFloorZone")
      InsertLiftFlrZone(strLiftTag, "02", "NoFloorZone")
      ' The free accessibility uses zone set "01", the AllFloorZone link made just above.
      InsertFlrAcc("FlrFreeAcc", strLiftTag, "01", "All floors can be access")
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - SaveLiftAcc : " & Exp.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes every Accessibility row whose DoorTag is the reader tag currently in the text box.
  ''' These are the rows that CreDefDoorAcc and InsertTimeAcc write for that tag. Returns False when
  ''' the delete fails or throws, and True otherwise.
  ''' </summary>
  Private Function DeleteCurrentAcc()
    Dim strDoorTag As String = txtDevRdr_RdrTag.Text.Trim()
    Dim strSQL As String = "DELETE FROM Accessibility WHERE DoorTag = '" & Replace(strDoorTag, "'", "''") & "'"

    Dim Reader_DB As New clsDB.clsDatabase
    Reader_DB.DBServer = DBPath

    Try
      If (Reader_DB.ExecuteSQLCommand(strSQL) = False) Then
        MsgBox("Unable to remove all the previous accessibility from the database", MsgBoxStyle.Exclamation, FrmTitle)
        LOG.WriteErrLog(0, "frmDevReader - DeleteCurrentAcc : " & "Failed to delete info from Accessibility table <" & strSQL & ">")
        Return False
      End If
    Catch Exp As Exception
      LOG.WriteErrLog(0, "frmDevReader - DeleteCurrentAcc : " & Exp.Message)
      Return False
    End Try

    Return True
  End Function

End Class
