' Supports the form's block and extend tabs: it reads a person's cards and pushes them to the
' controller, builds anti-passback commands, counts cards and checks that a staff number exists.
' Each database routine creates its own clsDatabase at DBPath and builds SQL with single quotes
' doubled. It splits each returned row on "|" to get the columns. Failures are written to
' ErrorLog, and some also show a message box; callers get a default value rather than an
' exception. Pressing Enter in either staff combo box runs that tab's search.
Imports Db_Class


Partial Public Class frmBlock
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Priority values rise from low (1) through medium (3) to high (5).
  ''' </summary>
  Enum QueuePrio
    LowPrio = 1
    MedPrio = 3
    HghPrio = 5
  End Enum

  Public Delegate Sub SendCmdDelegate(ByVal str As String)

  ''' <summary>
  ''' Reads every card of the staff member selected on the active tab and uploads each one through
  ''' UploadCard, with a flag of 0 or 1 depending on its block state.
  ''' </summary>
  Private Sub UploadCards()
    Dim Blocked As Byte
    Dim AL As New ArrayList
    Dim DB As New clsDB.clsDatabase
    DB.DBServer = DBPath
    Try
      Dim strSQL As String
      Dim strContent() As String
      Dim strStaffNo As String
      Dim strTemp() As String
      ' Tab index 1 reads the block combo box; any other index reads the extend combo box.
      If tabBlockExt.SelectedIndex = 1 Then
        strContent = Split(cboBlock_StaffNo.Text.Trim, "|")
      Else
        strContent = Split(cboExtend_StaffNo.Text.Trim, "|")
      End If
      ' Combo text such as "A123 | Name" yields the staff number "A123".
      strStaffNo = Trim(strContent(0))
      strSQL = "SELECT CardNo, AccTag, Blocked FROM Cards WHERE StaffNo = '" & strStaffNo.Replace("'", "''") & "'"
      If DB.ExecuteSQLQuery(strSQL, AL) = False Then
        LOG.WriteErrLog(ErrorLog, "frmBlock - UploadCards : Failed to retrieve info from Cards Table <" & strSQL & ">")
        Exit Sub
      End If
      If AL.Count > 0 Then
        For x As Integer = 0 To AL.Count - 1
          ' Row columns are CardNo|AccTag|Blocked.
          strTemp = Split(AL(x), "|")
          If Trim(strTemp(2)) = "0" Then
            UploadCard(Trim(strTemp(0)), Trim(strTemp(1)), 0)
          End If
          ' This check does not depend on the one above. A card whose Blocked column is "0" and
          ' whose controller block bit is also 0 is uploaded twice, first with flag 0 and then
          ' with flag 1.
          If GetCPCardBlockBit(Trim(strTemp(0)), Blocked) Then
            If Blocked = 0 Then
              UploadCard(Trim(strTemp(0)), Trim(strTemp(1)), 1)
            End If
          End If
        Next x
      End If
    Catch ex As Exception
      LOG.WriteErrLog(ErrorLog, "frmDownloadCard - UploadCards : " & ex.Message)
    End Try
  End Sub

  Private Sub SendAPB(ByVal ReaderUnitNo As String, ByVal CardNo As String, ByVal ReaderTag As String)
    Dim cmdstr As String
    Dim strTempCardNo As String
    Dim DB As New clsDB.clsDatabase
    DB.DBServer = DBPath
    Try
      ' A short unit number is zero-padded to three characters, so "7" becomes "007". Longer
      ' values are left unchanged.
      If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
      Dim strSQL As String = "SELECT SkipAPB FROM CP_Card WHERE CardNo = '" & CardNo.Replace("'", "''") & "'"
      Dim AL As New ArrayList
      ' Only the first row's SkipAPB is used. If no row is found, no command is sent.
      If DB.ExecuteSQLQuery(strSQL, AL) = False Then
        MsgBox("Unable to retrieve SkipAPB data from the database.", MsgBoxStyle.Critical, frmTitle)
        LOG.WriteErrLog(ErrorLog, "frmDownload_CPCard - SendAPB : " & "Failed to retrieve info from CP_Card table <" & strSQL & ">")
        Exit Sub
      End If

      If AL.Count > 0 Then
        ' When CardDigit is "1", the decimal card number is sent as hex padded to at least six
        ' digits. For example, 4660 becomes "1234" and then "001234".
        If CardDigit = "1" Then
          Dim lngTmp As Long
          lngTmp = Convert.ToInt64(CardNo)
          strTempCardNo = lngTmp.ToString("X")
          If strTempCardNo.Length < 6 Then strTempCardNo = strTempCardNo.PadLeft(6, "0")

          CardNo = strTempCardNo
        End If
        Dim SkipAPB() As String
        SkipAPB = Split(AL(0), "|")
        ' False means set APB on, True mean SET APB off
        If CDbl(SkipAPB(0)) = 1 Then
          cmdstr = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "03"
        Else
          cmdstr = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "00"
        End If
        SendCmd(cmdstr)
      End If
    Catch ex As Exception
      LOG.WriteErrLog(ErrorLog, "frmDownload_CP_Card - SendAPB : " & ex.Message)
    Finally
      DB.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Returns the number of cards for the staff number, or 0 when the query fails, returns no row or
  ''' throws.
  ''' </summary>
  Private Function RetrieveCardsCount(ByVal StaffNo As String) As Integer
    Dim RetVal As Integer = 0
    Dim strSQL As String = "SELECT COUNT (CardNo) FROM Cards WHERE StaffNo = '" & StaffNo.Replace("'", "''") & "'"
    Dim AL As New ArrayList
    Dim DB As New clsDB.clsDatabase
    DB.DBServer = DBPath
    Try
      If DB.ExecuteSQLQuery(strSQL, AL) = False Then
        MsgBox("Unable to retrieve Cards data from the database.", MsgBoxStyle.Critical, frmTitle)
        LOG.WriteErrLog(ErrorLog, "frmBlock - RetrieveCardsCount : " & "Failed to retrieve info from Cards table <" & strSQL & ">")
        Return RetVal
      End If

      If AL.Count > 0 Then
        Dim strTmp() As String
        strTmp = Split(AL(0), "|")
        RetVal = CInt(Trim(strTmp(0)))
      End If
    Catch ex As Exception
      LOG.WriteErrLog(ErrorLog, "frmBlock - RetrieveCardsCount : " & ex.Message)
    Finally
      DB.Close()
    End Try
    Return RetVal
  End Function

  ''' <summary>
  ''' Sets checkbox columns 6 and 9 in every row of dgvBlock to the same value.
  ''' </summary>
  Private Sub SetCheckBoxStatus(ByVal TFStatus As Boolean)
    With dgvBlock
      For x As Integer = 0 To .RowCount - 1
        .Rows(x).Cells(6).Value = TFStatus
        .Rows(x).Cells(9).Value = TFStatus
      Next
    End With
  End Sub

  Private Sub btnExtend_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtend_Close.Click
    dgvExtend.Enabled = True
    pnlExtend_DateInfo.Visible = False
  End Sub

  ''' <summary>
  ''' Returns False when the query fails, an exception occurs or the count is zero or less.
  ''' Otherwise it returns True, including when no row comes back. Having no declared type, it
  ''' returns the Boolean as Object.
  ''' </summary>
  Private Function CheckStaff(ByVal txtString As String)
    Dim strStaffNo As String = Nothing
    Dim strSQL As String = Nothing
    Dim AL As New ArrayList
    Dim DB As New clsDB.clsDatabase
    DB.DBServer = DBPath
    Try
      ' With "|", the trimmed text before it is used. Without "|", the whole string is used
      ' untrimmed.
      If txtString.Trim.IndexOf("|") >= 0 Then
        Dim strTemp() As String = Split(txtString, "|")
        strStaffNo = strTemp(0).Trim
      Else
        strStaffNo = txtString
      End If

      strSQL = "SELECT COUNT (StaffNo) FROM Personnel WHERE StaffNo = '" & strStaffNo.Replace("'", "''") & "'"
      If DB.ExecuteSQLQuery(strSQL, AL) Then
        If AL.Count > 0 Then
          Dim strCount() As String = Split(AL(0), "|")
          If CInt(strCount(0).Trim) <= 0 Then
            Return False
          End If
        End If
      Else
        MsgBox("Unable to retrieve Staff data from the database.", MsgBoxStyle.Critical, frmTitle)
        LOG.WriteErrLog(ErrorLog, "frmBlock - CheckStaff : " & "Failed to retrieve info from Personnel table <" & strSQL & ">")
        Return False
      End If
    Catch ex As Exception
      LOG.WriteErrLog(ErrorLog, "frmBlock - CheckStaff : " & ex.Message)
      Return False
    Finally
      DB.Close()
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Enter triggers the extend search button.
  ''' </summary>
  Private Sub cboExtend_StaffNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboExtend_StaffNo.KeyDown
    If e.KeyCode = Windows.Forms.Keys.Enter Then
      btnExtend_Search.PerformClick()
    End If
  End Sub

  ''' <summary>
  ''' Enter triggers the block search button.
  ''' </summary>
  Private Sub cboBlock_StaffNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBlock_StaffNo.KeyDown
    If e.KeyCode = Windows.Forms.Keys.Enter Then
      btnBlock_Search.PerformClick()
    End If
  End Sub

End Class
