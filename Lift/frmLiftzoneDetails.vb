''' <summary>
''' Shows the lift zones of one lift and, for a chosen zone, the floors that zone allows on each
''' day. On load, the zone tags for LiftTag are read from the database into child nodes under the
''' tree's root. Selecting the first child raises AfterSelect, which reads the zone's eight day
''' columns, looks up each day's floor selection tag, condenses its floor bits into a range list and
''' adds one grid row per day. DBPath, LiftTag and arrModule are public and are read during Load, so
''' the caller sets them before showing the form. Each query uses its own database object and closes
''' it in a Finally block.
''' </summary>
Public Class frmLiftzoneDetails

    Dim LOG As New clsLogs.clsLogs()

    ''' <summary>
    ''' Assigned to DBServer of every database object this form creates.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Used both in the window caption and as the filter for the lift zone query.
    ''' </summary>
    Public LiftTag As String
    Private FrmTitle As String = "MAIS 2 Client"
    Private Const Title As String = " Liftzone Details"

    ''' <summary>
    ''' Only the presence of "Visitor" is checked; it decides whether the configured building floor
    ''' offsets the hidden visitor zones.
    ''' </summary>
    Public arrModule As New ArrayList()   ' Check module

    Private Sub frmLiftzoneDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LiftTag & Title
        Call LoadLiftzone()

    End Sub

    Private Sub LoadLiftzone()
        Dim sSQLCmd As String
        Dim arrLZ As ArrayList
        Dim strLZ() As String
        Dim i As Integer

        Dim objDB As clsDB.clsDatabase
        Dim objCfgParam As LORVARENSecureClientConfig
        Dim objCfgLoadParam As LORVARENSecureClientConfig.LORVARENCliParam
        Dim iLoginFlr As Integer    ' Login floor for visitor module

        ' Single quotes in the tag are doubled so the value stays inside the SQL string literal.
        sSQLCmd = "SELECT FlrZoneTag FROM LiftFlrZone WHERE LiftTag = '" & Replace(LiftTag, "'", "''") & "'"
        arrLZ = New ArrayList
        objDB = New clsDB.clsDatabase
        objDB.DBServer = DBPath

        'Get login floor for visitor module, the log on floor is only applicable in visitor module only
        objCfgParam = New LORVARENSecureClientConfig
        objCfgLoadParam = New LORVARENSecureClientConfig.LORVARENCliParam
        objCfgLoadParam = objCfgParam.LoadConfigParam(Application.StartupPath)

        iLoginFlr = 0
        ' Without the Visitor module the search starts at 0 + 1 = 1, so a zone tag containing
        ' "FZ_VisitorLV01" is the first one hidden.
        If arrModule.IndexOf("Visitor") >= 0 Then
            iLoginFlr = objCfgLoadParam.BuildingFloor
        End If
        iLoginFlr = iLoginFlr + 1   ' Because the first result is the name of liftzone tag

        Try
            If objDB.ExecuteSQLQuery(sSQLCmd, arrLZ) = False Then
                MsgBox("Unable to load lift zone information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - LoadLiftzone : Failed to retrieve info from LiftFlrZone table <" & sSQLCmd & ">")
            Else
                If arrLZ.Count > 0 Then
                    For i = 0 To arrLZ.Count - 1
                        ' Each row comes back as one pipe-separated string, and only its first
                        ' field, the zone tag, is used.
                        strLZ = Split(arrLZ.Item(i), "|")

                        'Floor is based on building construction, visitor module will be loaded based on the login floor
                        If strLZ(0).Trim.IndexOf("FZ_VisitorLV" & String.Format("{0:00}", iLoginFlr)) >= 0 Then
                            iLoginFlr = iLoginFlr + 1
                        Else
                            ' Assumes the tree already holds a root node; zones become its
                            ' children.
                            tvLZDetails.Nodes(0).Nodes.Add(strLZ(0))
                        End If
                    Next

                    If tvLZDetails.Nodes(0).Nodes.Count > 0 Then
                        ' Selecting the first zone raises AfterSelect, which fills the grid
                        ' without a click.
                        tvLZDetails.SelectedNode = tvLZDetails.Nodes(0).Nodes(0)
                    End If
                Else
                    MsgBox("There are no lift zone found for " & LiftTag & " in the database", MsgBoxStyle.Exclamation, FrmTitle)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - LoadLiftzone : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub

    Private Sub tvLZDetails_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLZDetails.AfterSelect
        Dim sSQLCmd As String
        Dim arrFlrSel As New ArrayList
        Dim objDB As New clsDB.clsDatabase
        Dim strFlrSel() As String
        Dim i As Integer
        Dim strFlrsValue As String

        ' The root node has no floor data, so selecting it is redirected to the first zone, or
        ' ignored when there are no zones.
        If tvLZDetails.SelectedNode.Equals(tvLZDetails.Nodes(0)) Then
            If tvLZDetails.Nodes(0).Nodes.Count > 0 Then
                tvLZDetails.SelectedNode = tvLZDetails.Nodes(0).Nodes(0)
            Else
                Exit Sub
            End If
        End If

        ' Clear all the data in the datagridview
        dgvLZDetails.Rows.Clear()

        ' The column order Mon…Sun, Hol matches day numbers 1 to 8 in InsertIntoDGV.
        sSQLCmd = "SELECT MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone FROM FlrZone WHERE FlrZoneTag = '" & Replace(tvLZDetails.SelectedNode.Text, "'", "''") & "'"
        objDB.DBServer = DBPath

        Try
            If objDB.ExecuteSQLQuery(sSQLCmd, arrFlrSel) = True Then
                If arrFlrSel.Count > 0 Then
                    ' Only the first returned row is used, and each of its fields is a floor
                    ' selection tag.
                    strFlrSel = Split(arrFlrSel(0), "|")
                    strFlrsValue = ""

                    ' Display the floor selection for each day into datagridview
                    For i = 0 To strFlrSel.Length - 2 ' Length will return the number of element in array + 1,the last ", " is the last element
                        strFlrsValue = GetFloorSelection(strFlrSel(i))
                        ' The loop index is turned into a 1-based day number, so index 0 becomes
                        ' "1" (Monday) and index 7 becomes "8" (Holiday).
                        InsertIntoDGV(CStr(i + 1), strFlrSel(i), strFlrsValue)
                    Next
                Else
                    MsgBox("No lift selection information is found", MsgBoxStyle.Exclamation, FrmTitle)
                    ' The Finally block still runs and closes the database object on this early
                    ' exit.
                    Exit Sub
                End If
            Else
                MsgBox("Unable to retrieve lift selection information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - tvLZDetails_AfterSelect : Failed to retrieve info from FlrZone table <" & sSQLCmd & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - tvLZDetails_AfterSelect : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" when the query fails, finds no row or throws, so the grid still gets a row for
    ''' that day with an empty floor column.
    ''' </summary>
    Private Function GetFloorSelection(ByVal WhichFlrSelTag As String) As String
        Dim sSQLCmd As String
        Dim arrFlrSel As ArrayList
        Dim objDB As clsDB.clsDatabase
        Dim strFlrSel() As String

        GetFloorSelection = ""
        ' Flr01 and Flr02 hold the two halves of the floor bit string and are joined in that
        ' order.
        sSQLCmd = "SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = '" & Replace(WhichFlrSelTag, "'", "''") & "'"
        arrFlrSel = New ArrayList
        objDB = New clsDB.clsDatabase
        objDB.DBServer = DBPath

        Try
            If objDB.ExecuteSQLQuery(sSQLCmd, arrFlrSel) = False Then
                MsgBox("Unable to retrieve floor selection information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - GetFloorSelection : Failed to retrieve info from FlrSelection table <" & sSQLCmd & ">")
            Else
                If arrFlrSel.Count > 0 Then
                    ' Get the floor value in 10 digits
                    strFlrSel = Split(arrFlrSel(0), "|")
                    ' Convert it to the display format
                    GetFloorSelection = GetFloorsValue(strFlrSel(0) & strFlrSel(1))
                Else
                    MsgBox("No floor selection information in found in the database", MsgBoxStyle.Exclamation, FrmTitle)
                End If

                Return GetFloorSelection
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - GetFloorSelection : " & ex.Message)
            Return GetFloorSelection
        Finally
            objDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Character position n (0-based) stands for floor n + 1, and a "1" means that floor is
    ''' selected. For example, "1101110001" gives floors 1, 2, 4, 5, 6, 10 and the result "1-2, 4-6,
    ''' 10".
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        Dim Count As Integer
        Dim strFlrs As String = ""
        Dim arrIsOne As New ArrayList
        Dim sIfRange As String = ""

        Dim iDiff As Integer

        Try
            'Search for the floor which is selected
            For Count = 0 To FlrSel.Length - 1
                ' Floors are collected in ascending order, and the range logic below relies on
                ' this.
                If FlrSel(Count) = "1" Then arrIsOne.Add(Count + 1)
            Next

            'Format the string to display
            If arrIsOne.Count = 0 Then
                ' When no floor is selected, the integer 0 becomes the string "0".
                strFlrs = 0
            End If

            For Count = 0 To arrIsOne.Count - 1
                If Count = 0 Then
                    strFlrs = arrIsOne(Count).ToString
                Else
                    'Check if the consequent floor is in ranking then label it "-"
                    iDiff = CType(arrIsOne(Count), Integer) - CType(arrIsOne(Count - 1), Integer)
                    If iDiff = 1 Then
                        ' Only the newest floor of a run is remembered. The run is written out
                        ' either when a gap follows or when this is the last floor, so for floors
                        ' 2, 3, 4 the result is "2-4".
                        sIfRange = arrIsOne(Count)
                        If Count = arrIsOne.Count - 1 Then
                            strFlrs = strFlrs & "-" & sIfRange
                        End If
                    ElseIf iDiff > 1 Then
                        'It might be in ranking but the last floor in the range is selected
                        If sIfRange <> "" Then
                            'Close the front ranking
                            strFlrs = strFlrs & "-" & sIfRange
                            ' The run end is cleared so that a following single floor does not
                            ' close the old run again.
                            sIfRange = ""
                        End If
                        ' If the next floor is not in ranking, show the floor
                        strFlrs = strFlrs & ", " & arrIsOne(Count)
                    End If
                End If
            Next

        Catch ex As Exception
            ' On an error, any text built so far is returned unchanged.
            LOG.WriteErrLog(ErrorLog.ClientError, "frmLiftzoneDetails - GetFloorsValue : " & ex.Message)
        End Try

        Return strFlrs
    End Function

    ''' <summary>
    ''' WhichDay is a numeric string that is converted for each Case test. Values outside 1 to 8 add
    ''' no row.
    ''' </summary>
    Private Sub InsertIntoDGV(ByVal WhichDay As String, ByVal WhichFlrSelTag As String, ByVal FloorValues As String)
        Select Case WhichDay
            Case 1  ' Monday
                dgvLZDetails.Rows.Add("Monday", WhichFlrSelTag, FloorValues)
            Case 2  ' Tuesday
                dgvLZDetails.Rows.Add("Tuesday", WhichFlrSelTag, FloorValues)
            Case 3  ' Wednesday
                dgvLZDetails.Rows.Add("Wednesday", WhichFlrSelTag, FloorValues)
            Case 4  ' Thursday
                dgvLZDetails.Rows.Add("Thursday", WhichFlrSelTag, FloorValues)
            Case 5  ' Friday
                dgvLZDetails.Rows.Add("Friday", WhichFlrSelTag, FloorValues)
            Case 6  ' Saturday
                dgvLZDetails.Rows.Add("Saturday", WhichFlrSelTag, FloorValues)
            Case 7  ' Sunday
                dgvLZDetails.Rows.Add("Sunday", WhichFlrSelTag, FloorValues)
            Case 8  ' Holiday
                dgvLZDetails.Rows.Add("Holiday", WhichFlrSelTag, FloorValues)
        End Select
    End Sub


    Private Sub btnLZDetails_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLZDetails_Close.Click
        ' Closing releases nothing else, because each query has already closed its own database
        ' object.
        Me.Close()
    End Sub
End Class
