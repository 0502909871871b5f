' Loads one staff member's cards from the Cards, Personnel and CP_Card tables into two grids,
' dgvExtend and dgvBlock, and later re-reads per-card flags into dgvBlock. LoadUser, PopulateCards
' and PopulateCards2 each run a query filtered by staff number and rewrite the returned DataTable
' in place: they trim text, turn nulls into "-", reorder stored date text and mark car park
' access. Each of them records every card number in the shared SearchList array, then binds the
' table and locks cells that have nothing behind them. RefreshGrid and RefreshGrid3 walk dgvBlock
' and issue one query per card and table, setting the checkboxes from Blocked and SendBit
' respectively. Both rely on the "Card No", "Car Park Access" and checkbox columns that
' PopulateCards creates. Each database routine opens its own clsDatabase on DBPath, logs
' exceptions to ErrorLog and closes the connection in Finally.
Partial Public Class frmBlock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the extend grid for one staff number. SendBit and StaffNo are fetched only to derive
    ''' values and are removed before binding. An added "Car Park Access Rights" column holds the
    ''' GetCPAccess result for cards that have a CP_Card row.
    ''' </summary>
    Private Sub LoadUser(ByVal SearchValue As String)
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        ' The left joins would keep cards without personnel or car park records, but the WHERE on
        ' Personnel.StaffNo drops cards with no matching personnel row. Single quotes in the
        ' search value are doubled so they stay inside the literal. The loop addresses columns by
        ' position: 1 name, 2 and 5 expiry dates, 3 door rights, 6 StaffNo, 7 SendBit.
        Dim SQL As String = "SELECT Cards.CardNo AS [Card No], Personnel.Name AS [Name],Cards.Expiry_Date AS [Door & Lift Expiry Date], Cards.AccTag AS [Door Access Rights], Cards.LiftAccTag AS [Lift Access Rights], " & _
            " CP_Card.ExpiryDate AS [Car Park Expiry Date], Personnel.StaffNo, CP_Card.SendBit" & _
            " FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo" & _
            " LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo" & _
            " WHERE Personnel.StaffNo = '" & Replace(SearchValue, "'", "''") & "'" & _
            " ORDER BY Cards.CardNo"
        Dim ds As New DataSet
        Try
            ' On failure the user is told, and Exit Try jumps to Finally, so the connection is
            ' still closed and the grid keeps whatever it showed before.
            If DB.ExecuteSQLTable(SQL, ds) = False Then
                MsgBox("Unable to load information from database.")
                Exit Try
            End If
            With ds.Tables(0)
                ' Added before the loop so it becomes the last column, index 8. The SendBit branch
                ' at Columns.Count - 2 writes into it through c + 1.
                .Columns.Add("Car Park Access Rights")
                If .Rows.Count > 0 Then
                    ' One slot per card; when the query returns no rows, SearchList is not resized
                    ' and keeps its previous contents.
                    ReDim SearchList(0 To .Rows.Count - 1)
                    For r As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            ' Assigned on every column pass. Once the c = 0 pass has trimmed
                            ' column 0, later passes store the trimmed card number, or "-", and
                            ' that is the value left in the array.
                            SearchList(r) = .Rows(r).Item(0)

                            If c = 1 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = 2 Or c = 5 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    ' The stored date is treated as YYYYMMDD text and rearranged
                                    ' by position into DD/MM/YYYY, taking characters 7 to 8, then
                                    ' 5 to 6, then 1 to 4. Shorter text gives a partial string
                                    ' rather than an error.
                                    .Rows(r).Item(c) = Mid(.Rows(r).Item(c), 7, 2) & "/" & Mid(.Rows(r).Item(c), 5, 2) & "/" & Mid(.Rows(r).Item(c), 1, 4)
                                End If
                            ElseIf c = 3 Then
                                ' DBNull is tested first with OrElse, so the comparison with ""
                                ' only runs on non-null values.
                                If .Rows(r).Item(c) Is System.Convert.DBNull OrElse .Rows(r).Item(c) = "" Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    ' The stored tag is replaced by whatever GetDoorAccess returns
                                    ' for the trimmed card number, so this column shows derived
                                    ' text.
                                    .Rows(r).Item(c) = GetDoorAccess(Trim(.Rows(r).Item(0)))
                                End If
                            ElseIf c = 6 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = .Columns.Count - 2 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c + 1) = "-"
                                Else
                                    .Rows(r).Item(c + 1) = GetCPAccess(Trim(.Rows(r).Item(0)))
                                End If
                            Else
                                ' Card number, lift rights and the added column land here. The
                                ' added column was filled on the previous pass, so it is only
                                ' trimmed; null or empty values elsewhere become "-".
                                If .Rows(r).Item(c) Is System.Convert.DBNull OrElse .Rows(r).Item(c) = "" Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            End If
                        Next
                    Next

                End If
                ' Removed only after the loop, because the index-based branches above need these
                ' columns still in place.
                .Columns.Remove("SendBit")
                .Columns.Remove("StaffNo")
            End With

            ' The table is bound only while the first tab is selected; otherwise the prepared
            ' table is not shown.
            If tabBlockExt.SelectedIndex = 0 Then
                dgvExtend.DataSource = ds.Tables(0)

                For i As Integer = 0 To dgvExtend.Rows.Count - 1
                    ' A "-" date means there is nothing to extend, so the matching extend cell is
                    ' locked. These extend columns are looked up by name on the grid and are not
                    ' among the query's columns.
                    If dgvExtend.Rows(i).Cells("Extend Car Park Expiry Date").Value = "-" Then
                        dgvExtend.Rows(i).Cells("Extend Car Park Expiry Date").ReadOnly = True
                    End If
                    If dgvExtend.Rows(i).Cells("Extend Door & Lift Expiry Date").Value = "-" Then
                        dgvExtend.Rows(i).Cells("Extend Door & Lift Expiry Date").ReadOnly = True
                    End If
                Next

            End If


        Catch ex As Exception
            ' Any exception, including a failed cell lookup by name, is logged rather than shown,
            ' and Finally still closes the connection.
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Load User : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the block grid for one staff number and adds two checkbox columns whose ticks mirror
    ''' the stored Blocked flags. The inner join means only cards with a personnel record appear.
    ''' Both Blocked columns are kept, as hidden columns 10 and 11.
    ''' </summary>
    Private Sub PopulateCards(ByVal SearchStaffNo As String)
        Dim DB As New clsDB.clsDatabase
        Dim ds As New DataSet
        DB.DBServer = DBPath
        ' Positions the loop relies on: 0 card, 1 staff, 2 name, 3 door and lift expiry, 4 door, 5
        ' lift, 6 CP_Card.CardNo, 7 car park expiry, 8 Cards.Blocked, 9 CP_Card.Blocked.
        Dim SQL As String = "SELECT Cards.CardNo AS [Card No], Personnel.StaffNo AS [Staff No.], Personnel.Name AS [Name], Cards.Expiry_Date AS [Door & Lift Expiry Date], Cards.AccTag AS [Door Accessibility], " & _
               "Cards.LiftAccTag AS [Lift Accessibility], CP_Card.CardNo AS [Car Park Access], CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.Blocked, CP_Card.Blocked" & _
               " FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo WHERE Personnel.StaffNo = '" & _
               Replace(SearchStaffNo, "'", "''") & "' ORDER BY Cards.CardNo"
        Try
            If DB.ExecuteSQLTable(SQL, ds) = False Then
                MsgBox("Unable to load information from database.")
                Exit Try
            End If
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ReDim SearchList(0 To .Rows.Count - 1)
                    For r As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            SearchList(r) = .Rows(r).Item(0)

                            If c = 1 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = 3 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Mid(.Rows(r).Item(c), 7, 2) & "/" & Mid(.Rows(r).Item(c), 5, 2) & "/" & Mid(.Rows(r).Item(c), 1, 4)
                                End If
                            ElseIf c = 5 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = 6 Then
                                ' CP_Card.CardNo is non-null only when the left join found a car
                                ' park record, so it becomes a Yes/No access flag.
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "No"
                                Else
                                    .Rows(r).Item(c) = "Yes"
                                End If
                            ElseIf c = 7 Then
                                ' Relies on column 6 having been converted earlier in this same
                                ' row pass. A card without a CP_Card row gets "No" at c = 6 and
                                ' "-" here; only "Yes" rows have their date reordered.
                                If Trim(.Rows(r).Item(c - 1)) = "Yes" Then
                                    .Rows(r).Item(c) = Mid(.Rows(r).Item(c), 7, 2) & "/" & Mid(.Rows(r).Item(c), 5, 2) & "/" & Mid(.Rows(r).Item(c), 1, 4)
                                Else
                                    .Rows(r).Item(c) = "-"
                                End If
                            Else
                                ' Columns 0, 2, 4 and both Blocked columns land here. A null
                                ' Blocked value becomes "-", which the tick logic below treats as
                                ' not blocked.
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            End If
                        Next
                    Next

                End If

            End With

            ' Fresh checkbox columns are built on every call, storing "1" for ticked and "0" for
            ' clear.
            Dim chkDoorLift As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim chkCarPark As New System.Windows.Forms.DataGridViewCheckBoxColumn

            chkDoorLift.Name = "(Door & Lift) Block"
            chkDoorLift.TrueValue = "1"
            chkDoorLift.FalseValue = "0"
            chkDoorLift.Width = 70

            chkCarPark.Name = "(Car Park) Block"
            chkCarPark.TrueValue = "1"
            chkCarPark.FalseValue = "0"
            chkCarPark.Width = 70

            With dgvBlock
                .DataSource = ds.Tables(0)
                ' Inserted after binding, so the positions count the bound columns. The door and
                ' lift checkbox at 6 pushes Car Park Access and its expiry to 7 and 8. The car
                ' park checkbox at 9 then pushes the two Blocked columns to 10 and 11.
                .Columns.Insert(6, chkDoorLift)
                .Columns.Insert(9, chkCarPark)

                ' Every column is made read-only and then only the two checkbox columns are
                ' reopened. Staff number and both raw Blocked columns are hidden, and the two
                ' expiry columns are narrowed to 80.
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).ReadOnly = True
                    If i = 1 Or i = 10 Or i = 11 Then
                        .Columns(i).Visible = False
                    ElseIf i = 3 Or i = 8 Then
                        .Columns(i).Width = 80
                    ElseIf i = 6 Or i = 9 Then
                        .Columns(i).ReadOnly = False
                    End If
                Next

                For r As Integer = 0 To .RowCount - 1
                    ' For cards without car park access, the car park cells and checkbox are
                    ' locked and greyed. The per-cell ReadOnly overrides the column-level setting
                    ' made above for column 9.
                    If .Rows(r).Cells(7).Value = "No" Then
                        .Rows(r).Cells(7).ReadOnly = True
                        .Rows(r).Cells(8).ReadOnly = True
                        .Rows(r).Cells(9).ReadOnly = True

                        .Rows(r).Cells(7).Style.BackColor = Drawing.Color.DarkGray
                        .Rows(r).Cells(8).Style.BackColor = Drawing.Color.DarkGray
                        .Rows(r).Cells(9).Style.BackColor = Drawing.Color.DarkGray
                    End If


                    ' Only a trimmed Blocked value of exactly "1" ticks the box; "0", "-" or any
                    ' other text leaves it clear.
                    If .Rows(r).Cells(10).Value = "1" Then
                        .Rows(r).Cells(6).Value = True
                    Else
                        .Rows(r).Cells(6).Value = False
                    End If

                    If .Rows(r).Cells(11).Value = "1" Then
                        .Rows(r).Cells(9).Value = True
                    Else
                        .Rows(r).Cells(9).Value = False
                    End If
                Next
            End With
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Load User : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same load as PopulateCards but without the Blocked columns or checkboxes, and binds
    ''' to the extend grid. Resulting positions are 0 card, 1 staff, 2 name, 3 door and lift expiry,
    ''' 4 door, 5 lift, 6 car park Yes/No, 7 car park expiry.
    ''' </summary>
    Private Sub PopulateCards2(ByVal SearchStaffNo As String)
        Dim DB As New clsDB.clsDatabase
        Dim ds As New DataSet
        DB.DBServer = DBPath

        Dim SQL As String = "SELECT Cards.CardNo AS [Card No], Personnel.StaffNo AS [Staff No.], Personnel.Name AS [Name], Cards.Expiry_Date AS [Door & Lift Expiry Date], Cards.AccTag AS [Door Accessibility], " & _
               "Cards.LiftAccTag AS [Lift Acccessibility], CP_Card.CardNo AS [Car Park Access], CP_Card.ExpiryDate AS [Car Park Expiry Date] FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN " & _
               "CP_Card ON Cards.CardNo = CP_Card.CardNo WHERE Personnel.StaffNo = '" & Replace(SearchStaffNo, "'", "''") & "' ORDER BY Cards.CardNo"
        Try
            If DB.ExecuteSQLTable(SQL, ds) = False Then
                MsgBox("Unable to load Cards information from database!", MsgBoxStyle.Exclamation, "")
                Exit Try
            End If
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ReDim SearchList(0 To .Rows.Count - 1)
                    For r As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            SearchList(r) = .Rows(r).Item(0)

                            If c = 1 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = 3 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Mid(.Rows(r).Item(c), 7, 2) & "/" & Mid(.Rows(r).Item(c), 5, 2) & "/" & Mid(.Rows(r).Item(c), 1, 4)
                                End If
                            ElseIf c = 5 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            ElseIf c = 6 Then
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "No"
                                Else
                                    .Rows(r).Item(c) = "Yes"
                                End If
                            ElseIf c = 7 Then
                                ' As in PopulateCards, this depends on column 6 having already
                                ' been turned into "Yes" or "No" for this row.
                                If Trim(.Rows(r).Item(c - 1)) = "Yes" Then
                                    .Rows(r).Item(c) = Mid(.Rows(r).Item(c), 7, 2) & "/" & Mid(.Rows(r).Item(c), 5, 2) & "/" & Mid(.Rows(r).Item(c), 1, 4)
                                Else
                                    .Rows(r).Item(c) = "-"
                                End If
                            Else
                                If .Rows(r).Item(c) Is System.Convert.DBNull Then
                                    .Rows(r).Item(c) = "-"
                                Else
                                    .Rows(r).Item(c) = Trim(.Rows(r).Item(c))
                                End If
                            End If
                        Next
                    Next

                End If
            End With

            With dgvExtend
                .DataSource = ds.Tables(0)
                ' Hides the staff number and narrows both expiry columns. Unlike the block grid,
                ' no column is made read-only here.
                For i As Integer = 0 To .ColumnCount - 1
                    If i = 1 Then
                        .Columns(i).Visible = False
                    ElseIf i = 3 Or i = 7 Then
                        .Columns(i).Width = 80
                    End If
                Next

                For r As Integer = 0 To .RowCount - 1
                    ' Cards without car park access get their car park flag and expiry cells
                    ' locked and greyed, so that expiry cannot be edited.
                    If .Rows(r).Cells(6).Value = "No" Then
                        .Rows(r).Cells(6).ReadOnly = True
                        .Rows(r).Cells(7).ReadOnly = True

                        .Rows(r).Cells(6).Style.BackColor = Drawing.Color.DarkGray
                        .Rows(r).Cells(7).Style.BackColor = Drawing.Color.DarkGray
                    End If

                Next
            End With
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Load User : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the extend tab. It hides the results grid, both option groups, the step labels and
    ''' the reset button itself, disables Apply, and blanks the staff number box.
    ''' </summary>
    Private Sub btnExtend_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtend_Reset.Click
        dummyCheckBox.Visible = False
        dummyCheckBox2.visible = False
        Label1.Visible = False
        Label13.Visible = False
        Label4.Visible = False
        btnApply.Enabled = False
        lblStep.Visible = False
        cboExtend_StaffNo.Focus()
        gboExtendOption.Visible = False
        dgvExtend.Hide()
        btnExtend_Reset.Visible = False
        cboExtend_StaffNo.Text = ""

        gboBlockOption.Visible = False
    End Sub

    ''' <summary>
    ''' Re-reads SendBit for every card in the block grid and shows it in the block checkboxes with
    ''' inverted sense: a first field of "0" ticks the box, and anything else clears it.
    ''' </summary>
    Private Sub RefreshGrid3()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim sSQL As String = Nothing
        Dim alItems As New ArrayList
        Try

            For d As Integer = 0 To dgvBlock.RowCount - 1
                ' The query uses the row's own card number.
                sSQL = "SELECT SendBit FROM Cards WHERE CardNO = '" & Replace(dgvBlock.Rows(d).Cells("Card No").Value.ToString, "'", "''") & "' "

                ' ExecuteSQLQuery appends to the list, so it is emptied before each query and
                ' only this row's results are applied.
                alItems.Clear()
                ' A failed query logs the SQL and ends the whole refresh. Rows after this one keep
                ' their previous ticks, and Finally still closes the connection.
                If DB.ExecuteSQLQuery(sSQL, alItems) = False Then
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & sSQL & ">")
                    Exit Sub
                End If

                Dim sCurrentItem() As String
                ' Each result line is split on "|" and only its first field is read. With several
                ' lines the last one decides the tick; with no lines the tick is left unchanged.
                For i As Integer = 0 To alItems.Count - 1
                    If alItems.Count > 0 Then
                        sCurrentItem = Split(alItems(i), "|")

                        If sCurrentItem(0) = "0" Then
                            dgvBlock.Rows(d).Cells("(Door & Lift) Block").Value = True
                        Else
                            dgvBlock.Rows(d).Cells("(Door & Lift) Block").Value = False
                        End If
                    End If
                Next

                ' The car park query runs only for rows that show car park access.
                If dgvBlock.Rows(d).Cells("Car Park Access").Value <> "No" Then
                    ' Same pattern against CP_Card, writing to the car park checkbox instead.
                    sSQL = "SELECT SendBit FROM CP_Card WHERE CardNo = '" & Replace(dgvBlock.Rows(d).Cells("Card No").Value.ToString, "'", "''") & "' "
                    alItems.Clear()
                    If DB.ExecuteSQLQuery(sSQL, alItems) = False Then
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & sSQL & ">")
                        Exit Sub
                    End If
                    Dim sCurrentItem2 As String()
                    For i As Integer = 0 To alItems.Count - 1
                        If alItems.Count > 0 Then
                            sCurrentItem2 = Split(alItems(i), "|")
                            If sCurrentItem2(0) = "0" Then
                                dgvBlock.Rows(d).Cells("(Car Park) Block").Value = True
                            Else
                                dgvBlock.Rows(d).Cells("(Car Park) Block").Value = False
                            End If
                        End If
                    Next
                End If

            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmBlock : Refresh grid " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same per-card walk as RefreshGrid3 but reads Blocked, with direct sense: "0" clears
    ''' the tick and any other value, even an empty field, sets it. For example, a Cards.Blocked of
    ''' "1" ticks the door and lift box, matching what PopulateCards shows on load.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim sSQL As String = Nothing
        Dim alItems As New ArrayList

        Try

            For d As Integer = 0 To dgvBlock.RowCount - 1
                sSQL = "SELECT Blocked FROM Cards WHERE CardNo = '" & Replace(dgvBlock.Rows(d).Cells("Card No").Value.ToString, "'", "''") & "'"
                alItems.Clear()
                ' Stops the refresh at the first failed query, leaving later rows as they were;
                ' the connection is closed in Finally.
                If DB.ExecuteSQLQuery(sSQL, alItems) = False Then
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & sSQL & ">")
                    Exit Sub
                End If
                Dim sCurrentItem As String()

                ' Only the first "|" field of each result line counts, and with several lines the
                ' last one wins.
                For i As Integer = 0 To alItems.Count - 1
                    If alItems.Count > 0 Then
                        sCurrentItem = Split(alItems(i), "|")

                        If sCurrentItem(0) = "0" Then
                            dgvBlock.Rows(d).Cells("(Door & Lift) Block").Value = False
                        Else
                            dgvBlock.Rows(d).Cells("(Door & Lift) Block").Value = True
                        End If
                    End If
                Next

                ' Cards shown with "No" car park access have no CP_Card row, so no query is made
                ' for them.
                If dgvBlock.Rows(d).Cells("Car Park Access").Value <> "No" Then

                    ' Same check against CP_Card, setting the car park checkbox.
                    sSQL = "SELECT Blocked FROM CP_Card WHERE CardNo = '" & Replace(dgvBlock.Rows(d).Cells("Card No").Value.ToString, "'", "''") & "' "
                    alItems.Clear()
                    If DB.ExecuteSQLQuery(sSQL, alItems) = False Then
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & sSQL & ">")
                        Exit Sub
                    End If
                    Dim sCurrentItem2 As String()
                    For i As Integer = 0 To alItems.Count - 1
                        If alItems.Count > 0 Then
                            sCurrentItem2 = Split(alItems(i), "|")
                            If sCurrentItem2(0) = "0" Then
                                dgvBlock.Rows(d).Cells("(Car Park) Block").Value = False
                            Else
                                dgvBlock.Rows(d).Cells("(Car Park) Block").Value = True
                            End If
                        End If
                    Next
                End If

            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmBlock : Refresh grid " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub


End Class
