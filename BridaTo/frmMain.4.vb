' Loads lookup settings and the signed-in user's permission codes from the database, then applies
' them to the main form. Each loader creates a clsDB.clsDatabase pointed at SQL.DBServer and runs
' one query. It reads each returned row as a string whose columns are split on "|", stores the
' result in form-level lists or flags, and closes the connection in Finally. LoadSysGrp sorts the
' user's group function codes into per-area lists by their three-letter prefix, and the Check*
' helpers then add the parent codes that child codes imply. SetAccessRights calls LoadSysGrp
' first, then enables or disables each menu item and toolbar button by looking those codes up.
Imports System
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Db_Class

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub LoadColorList()

        Dim SQLQuery As String
        Dim Count As Integer

        ' The CASE ordering fixes list positions: an 'Alert' row comes first, then 'Device', then
        ' 'System', and every other type follows in no set order, so callers can pick a color by
        ' index.
        SQLQuery = "SELECT TransColor FROM TransColor ORDER BY CASE transType WHEN 'Alert' THEN 0 WHEN 'Device' THEN 1 WHEN 'System' THEN 2 ELSE 3 END"

        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer


        Try
            ' ColorList is filled in place by the query; on failure it is left as the query call
            ' leaves it and only a message and log entry follow.
            If db.ExecuteSQLQuery(SQLQuery, ColorList) = False Then
                MsgBox("Unable to load color list.")
                LOG.WriteErrLog(0, "frmMain - LoadColorList : Failed to retrieve info from TransColor table <" & SQLQuery & ">")
            Else
                Dim temp() As String
                ' Each entry is replaced by its first "|" field, so a row read as "Red|" becomes
                ' "Red" and the list ends up holding plain color values.
                For Count = 0 To ColorList.Count - 1
                    temp = Split(CStr(ColorList.Item(Count)), "|")
                    ColorList.Item(Count) = temp(0)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadColorList : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub LoadCardTypeColorList()

        Dim SQLQuery As String
        Dim TempList As New ArrayList
        Dim Count As Integer

        SQLQuery = "SELECT TransColor, CardType FROM CardType"

        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer


        Try
            ' Both lists are emptied before the query so a reload replaces the entries rather than
            ' appending, even when the query then fails.
            CardTypeColor.Clear()
            CardTypeColorTag.Clear()

            If db.ExecuteSQLQuery(SQLQuery, TempList) = False Then
                MsgBox("Unable to load card type color.")
                LOG.WriteErrLog(0, "frmMain - LoadCardTypeColorList : Failed to retrieve info from CardType table <" & SQLQuery & ">")
            Else
                Dim temp() As String
                ' CardTypeColor and CardTypeColorTag are filled in step, so index i in one pairs
                ' with index i in the other. A row string without a "|" makes temp(1) throw, which
                ' the Catch logs, leaving both lists holding only the rows before it.
                For Count = 0 To TempList.Count - 1
                    temp = Split(CStr(TempList.Item(Count)), "|")
                    CardTypeColor.Add(temp(0))
                    CardTypeColorTag.Add(temp(1))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadCardTypeColorList : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub GetEnIndivualCardType()

        Dim SQLQuery As String
        Dim result As New ArrayList
        Dim temp As String() = Nothing
        SQLQuery = "SELECT EnTransCardColor FROM SystemInformation"

        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            ' On a failed query IndividualColor keeps whatever value it had before.
            If Not db.ExecuteSQLQuery(SQLQuery, result) Then
                MsgBox("Unable to load Customer Settings.")
                LOG.WriteErrLog(0, "frmMain - GetEnIndivualCardType : Failed to retrieve info from SystemInformation table <" & SQLQuery & ">")
            Else
                ' With no rows temp stays Nothing, and the check below sets IndividualColor to
                ' False.
                If result.Count > 0 Then
                    temp = Split(CStr(result(0)), "|")
                End If
                ' Only a first field of exactly "1" turns the flag on: "1|" gives True, while
                ' "0|", "" or "true|" give False.
                If temp IsNot Nothing AndAlso temp(0) = "1" Then
                    IndividualColor = True
                Else
                    IndividualColor = False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetEnIndivualCardType : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub CheckCardNumDigit()

        Dim SQLQuery As String
        Dim result As New ArrayList
        Dim temp As String() = Nothing
        SQLQuery = "SELECT CardNumberDigit FROM SystemInformation"

        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            ' If the query fails or returns no rows, CardDigit is not touched and keeps its
            ' earlier value.
            If Not db.ExecuteSQLQuery(SQLQuery, result) Then
                MsgBox("Unable to load Card Number Digit.")
                LOG.WriteErrLog(0, "frmMain - CheckCardNumDigit : Failed to retrieve info from SystemInformation table <" & SQLQuery & ">")
            Else
                If result.Count > 0 Then
                    temp = Split(CStr(result(0)), "|")
                    ' Only the first column of the first row is used; any further rows are
                    ' ignored.
                    CardDigit = temp(0)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckCardNumDigit : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub SetAccessRights()
        Try
            ' LoadSysGrp closes and disposes the form when it cannot read the user's group
            ' functions, so the check below stops before any disposed control is touched.
            LoadSysGrp()
            If Me.IsDisposed Then Exit Sub

            ' Each test is an exact element match in the ArrayList, not a substring search. It
            ' also sees parent codes added by the Check* helpers, so a user granted only ATD…
            ' children still reaches these parent-level checks.
            If Attd.IndexOf("ATD10") >= 0 Then
                tsmMain_WorkSchd.Enabled = True
            Else
                tsmMain_WorkSchd.Enabled = False
            End If

            If Attd.IndexOf("ATD20") >= 0 Then
                tsmMain_ProcData.Enabled = True
            Else
                tsmMain_ProcData.Enabled = False
            End If

            If Attd.IndexOf("ATD30") >= 0 Then
                tsmMain_AttdReport.Enabled = True
            Else
                tsmMain_AttdReport.Enabled = False
            End If

            If Attd.IndexOf("ATD40") >= 0 Then
                tsmMain_AttdEditor.Enabled = True
            Else
                tsmMain_AttdEditor.Enabled = False
            End If

            If Attd.IndexOf("ATD50") >= 0 Then
                tsmMain_AttdReader.Enabled = True
            Else
                tsmMain_AttdReader.Enabled = False
            End If

            ' CRD10 is present either directly or because CheckCardGrp added it for any of CRD11
            ' to CRD16.
            If Card.IndexOf("CRD10") >= 0 Then
                tsmMain_Card.Enabled = True
                tsbtnCard.Enabled = True
            Else
                tsmMain_Card.Enabled = False
                tsbtnCard.Enabled = False
            End If

            ' A user granted only CRD21 gets CRD20 added by CheckCardGrp, so the Personnel menu
            ' and toolbar button are enabled here.
            If Card.IndexOf("CRD20") >= 0 Then
                tsmMain_Personnel.Enabled = True

                tsbtnPersonnel.Enabled = True

            Else
                tsmMain_Personnel.Enabled = False
                tsbtnPersonnel.Enabled = False

            End If

            If Card.IndexOf("CRD30") >= 0 Then
                tsmMain_Department.Enabled = True
            Else
                tsmMain_Department.Enabled = False
            End If

            If Card.IndexOf("CRD40") >= 0 Then
                tsmMain_Position.Enabled = True
            Else
                tsmMain_Position.Enabled = False
            End If

            If Card.IndexOf("CRD50") >= 0 Then
                tsmMain_CardType.Enabled = True
            Else
                tsmMain_CardType.Enabled = False
            End If

            If Card.IndexOf("CRD60") >= 0 Then
                tsmMain_LocateCard.Enabled = True
            Else
                tsmMain_LocateCard.Enabled = False
            End If

            If Card.IndexOf("CRD70") >= 0 Then
                tsmMain_TempCard.Enabled = True
                tsbtnTempCard.Enabled = True
            Else
                tsmMain_TempCard.Enabled = False
                tsbtnTempCard.Enabled = False
            End If

            ' CRD14 is tested on its own for the upload/remove items; CheckCardGrp also makes it
            ' imply CRD10, so holding it enables the Card items as well.
            If Card.IndexOf("CRD14") >= 0 Then
                tsmMain_UploadRemove.Enabled = True
                tsbtnUpDownLoad.Enabled = True
            Else
                tsmMain_UploadRemove.Enabled = False
                tsbtnUpDownLoad.Enabled = False
            End If

            If Device.IndexOf("DEV10") >= 0 Then
                tsmMain_DoorParam.Enabled = True
                tsbtnDoorParam.Enabled = True
            Else
                tsmMain_DoorParam.Enabled = False
                tsbtnDoorParam.Enabled = False
            End If

            If Device.IndexOf("DEV20") >= 0 Then
                tsmMain_DevSettings.Enabled = True
                tsbtnDevSet.Enabled = True
            Else
                tsmMain_DevSettings.Enabled = False
                tsbtnDevSet.Enabled = False
            End If

            If Device.IndexOf("DEV30") >= 0 Then
                tsmMain_PINCode.Enabled = True
            Else
                tsmMain_PINCode.Enabled = False
            End If

            If Device.IndexOf("DEV40") >= 0 Then
            Else
            End If

            If Device.IndexOf("DEV50") >= 0 Then
                tsmMain_DoorTZ.Enabled = True
            Else
                tsmMain_DoorTZ.Enabled = False
            End If

            If Device.IndexOf("DEV60") >= 0 Then
            Else
            End If

            If Device.IndexOf("DEV70") >= 0 Then
                tsmMain_DoorAcc.Enabled = True
            Else
                tsmMain_DoorAcc.Enabled = False
            End If

            ' tsmMain_FlrAcc is set here from DEV80, but the LFT10 block further down sets it
            ' again, so the lift result is the one that stays.
            If Device.IndexOf("DEV80") >= 0 Then
                tsmMain_FlrAcc.Enabled = True
            Else
                tsmMain_FlrAcc.Enabled = False
            End If

            If Device.IndexOf("DEV90") >= 0 Then
                tsmMain_Holiday.Enabled = True
            Else
                tsmMain_Holiday.Enabled = False
            End If

            If Map.IndexOf("MAP10") >= 0 Then
                tsmMain_MapDesign.Enabled = True
            Else
                tsmMain_MapDesign.Enabled = False
            End If

            If Map.IndexOf("MAP20") >= 0 Then
                tsmMain_Area.Enabled = True
                tsbtnArea.Enabled = True
            Else
                tsmMain_Area.Enabled = False
                tsbtnArea.Enabled = False
            End If

            '--------report-------------
            If Report.IndexOf("RPT00") >= 0 Then
                tsmReport.Enabled = True
                tsbtnRpt.Enabled = True
            Else
                tsmReport.Enabled = False
                tsbtnRpt.Enabled = False
            End If

            If Sys.IndexOf("SYS10") >= 0 Then
                tsmMain_SysGroup.Enabled = True
            Else
                tsmMain_SysGroup.Enabled = False
            End If

            If Sys.IndexOf("SYS20") >= 0 Then
                tsmMain_SysUser.Enabled = True
            Else
                tsmMain_SysUser.Enabled = False
            End If

            If Timer.IndexOf("TMR00") >= 0 Then
                tsmMain_Timer.Enabled = True
            Else
                tsmMain_Timer.Enabled = False
            End If

            If Timezone.IndexOf("TMZ00") >= 0 Then
                tsmMain_Timezone.Enabled = True
            Else
                tsmMain_Timezone.Enabled = False
            End If

            ' CPK00 is present when granted directly or when CheckCarParkGrp added it for any of
            ' CPK10 to CPK50.
            If Me.CarPark.IndexOf("CPK00") >= 0 Then
                tsmMain_ModuleCarPark.Enabled = True
            Else
                tsmMain_ModuleCarPark.Enabled = False
            End If

            If Me.Lift.IndexOf("LFT00") >= 0 Then
                tsmMain_ModuleLift.Enabled = True
            Else
                tsmMain_ModuleLift.Enabled = False
            End If

            ' This runs after the DEV80 block, so without LFT10 the floor-access menu is disabled
            ' even when DEV80 enabled it.
            If Me.Lift.IndexOf("LFT10") >= 0 Then
                tsmMain_LiftFlrZone.Enabled = True
                tsmMain_FlrAcc.Enabled = True
            Else
                tsmMain_LiftFlrZone.Enabled = False
                tsmMain_FlrAcc.Enabled = False
            End If

            If Me.Lift.IndexOf("LFT20") >= 0 Then
                tsmMain_FlrSel.Enabled = True
            Else
                tsmMain_FlrSel.Enabled = False
            End If

            If Me.Lift.IndexOf("LFT30") >= 0 Then
                tsmMain_Flrzone.Enabled = True
            Else
                tsmMain_Flrzone.Enabled = False
            End If

            If GAPB.IndexOf("GAP00") >= 0 Then
                tsmMain_GAPB.Enabled = True
            Else
                tsmMain_GAPB.Enabled = False
            End If

            If Visitor.IndexOf("VST00") >= 0 Then
                tsmMain_ModuleVisitor.Enabled = True
            Else
                tsmMain_ModuleVisitor.Enabled = False
            End If

            If Visitor.IndexOf("VST10") >= 0 Then
                tsmiLiftTZ_VS.Enabled = True
            Else
                tsmiLiftTZ_VS.Enabled = False
            End If

            If Visitor.IndexOf("VST20") >= 0 Then
                tsmTimeAcc_VS.Enabled = True
            Else
                tsmTimeAcc_VS.Enabled = False
            End If

            If Visitor.IndexOf("VST30") >= 0 Then
                tsmiLiftAcc_VS.Enabled = True
            Else
                tsmiLiftAcc_VS.Enabled = False
            End If

            If Visitor.IndexOf("VST40") >= 0 Then
                tsmiVisitorRpt_VS.Enabled = True
            Else
                tsmiVisitorRpt_VS.Enabled = False
            End If

            ' set only administrator group has permission to access time and attendance editor.
            If GetUserAccessGroup(User) <> "Administrator" Then
                tsmMain_AttdEditor.Visible = False
            Else
                tsmMain_AttdEditor.Visible = True
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - SetAccessRights : " & ex.Message)
        End Try

    End Sub

    Private Sub LoadSysGrp()

        Dim Count As Integer
        Dim SQLQuery As String
        Dim GroupFunctions As New ArrayList
        ' Single quotes in the user name are doubled before it is placed inside the SQL string
        ' literal, so O'Brien is sent as O''Brien.
        SQLQuery = "SELECT SystemGroup.GroupFunction FROM SystemGroup INNER JOIN SystemUser ON SystemGroup.SysGroupTag = SystemUser.SysGroupTag WHERE SystemUser.Username = '" & Replace(User, "'", "''") & "' ORDER BY SystemGroup.GroupFunction"

        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            Dim temp() As String
            Dim sec As String
            ' On failure the form is closed and disposed before returning; Finally still closes
            ' the connection, and SetAccessRights detects the disposal through IsDisposed.
            If Not db.ExecuteSQLQuery(SQLQuery, GroupFunctions) Then
                MsgBox("Unable to load system group functions.")
                LOG.WriteErrLog(0, "frmMain - LoadSysGrp : Failed to retrieve info from SystemGroup table <" & SQLQuery & ">")
                Close()
                Dispose()
                Exit Sub
            End If
            ' All twelve area lists are emptied before refilling, so calling this again replaces
            ' the user's rights instead of adding to them. An empty result therefore leaves every
            ' list empty.
            Attd.Clear()
            Card.Clear()
            Device.Clear()
            Map.Clear()
            Report.Clear()
            Sys.Clear()
            Timer.Clear()
            Timezone.Clear()
            Me.CarPark.Clear()
            Me.Lift.Clear()
            GAPB.Clear()
            Visitor.Clear()
            If GroupFunctions.Count > 0 Then
                For Count = 0 To GroupFunctions.Count - 1
                    ' Only the first "|" field of each row is used, and it is uppercased both for
                    ' the prefix test and for storage. For example "crd21|" is stored as "CRD21"
                    ' in Card. A code whose first three characters match none of the prefixes is
                    ' dropped.
                    temp = Split(CStr(GroupFunctions(Count)), "|")
                    sec = Mid(temp(0).ToUpper, 1, 3)
                    If sec = "ATD" Then
                        Attd.Add(temp(0).ToUpper)
                    ElseIf sec = "CRD" Then
                        Card.Add(temp(0).ToUpper)
                    ElseIf sec = "DEV" Then
                        Device.Add(temp(0).ToUpper)
                    ElseIf sec = "MAP" Then
                        Map.Add(temp(0).ToUpper)
                    ElseIf sec = "RPT" Then
                        Report.Add(temp(0).ToUpper)
                    ElseIf sec = "SYS" Then
                        Sys.Add(temp(0).ToUpper)
                    ElseIf sec = "TMR" Then
                        Timer.Add(temp(0).ToUpper)
                    ElseIf sec = "TMZ" Then
                        Timezone.Add(temp(0).ToUpper)
                    ElseIf sec = "CPK" Then
                        Me.CarPark.Add(temp(0).ToUpper)
                    ElseIf sec = "VST" Then
                        Visitor.Add(temp(0).ToUpper)
                    ElseIf sec = "LFT" Then
                        Me.Lift.Add(temp(0).ToUpper)
                    ElseIf sec = "GAP" Then
                        GAPB.Add(temp(0).ToUpper)
                    End If
                Next
                ' The helpers run only when at least one code was loaded. They must follow the
                ' sorting loop because each one reads its area list to add implied parent codes.
                CheckCardGrp()
                CheckMapGrp()
                CheckSysGrp()
                CheckDevGrp()
                CheckAttdGrp()
                CheckCarParkGrp()
                CheckVisitorGrp()
                CheckLiftGrp()
                CheckGAPB()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadSysGrp : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Empties seventeen form-level lists in a single call; it does not touch the permission lists
    ''' or the color lists.
    ''' </summary>
    Private Sub ClearArrayList()

        CardNo.Clear()
        CardType.Clear()
        StaffNo.Clear()
        StaffName.Clear()
        PINCode.Clear()
        ReaderTag.Clear()
        UnitNo.Clear()
        ControllerType.Clear()
        TerminalServer.Clear()
        CommunicationType.Clear()
        FloorPlanTag.Clear()
        Car1.Clear()
        Car2.Clear()
        Car3.Clear()
        PhotoTag.Clear()
        DeptDesc.Clear()
        FlrAcc.Clear()
    End Sub

    ''' <summary>
    ''' Turns child permission codes into the parent codes that SetAccessRights checks. A user
    ''' holding only a detailed right still gets the matching menu enabled.
    ''' </summary>
    Private Sub CheckCardGrp()
        If Card.Count > 0 Then
            ' Any of CRD11 to CRD16 implies CRD10; CRD14 is in this group even though
            ' SetAccessRights also tests it directly.
            If Card.IndexOf("CRD11") >= 0 Or Card.IndexOf("CRD12") >= 0 Or Card.IndexOf("CRD13") >= 0 Or Card.IndexOf("CRD14") >= 0 Or Card.IndexOf("CRD15") >= 0 Or Card.IndexOf("CRD16") >= 0 Then
                If Card.IndexOf("CRD10") < 0 Then
                    Card.Add("CRD10")
                End If
            End If
            If Card.IndexOf("CRD21") >= 0 Or Card.IndexOf("CRD22") >= 0 Or Card.IndexOf("CRD23") >= 0 Then
                If Card.IndexOf("CRD20") < 0 Then
                    Card.Add("CRD20")
                End If
            End If

            If Card.IndexOf("CRD31") >= 0 Or Card.IndexOf("CRD32") >= 0 Or Card.IndexOf("CRD33") >= 0 Then
                If Card.IndexOf("CRD30") < 0 Then
                    Card.Add("CRD30")
                End If
            End If

            ' CRDXTC counts as a child of CRD40 along with CRD41 and CRD42.
            If Card.IndexOf("CRD41") >= 0 Or Card.IndexOf("CRD42") >= 0 Or Card.IndexOf("CRDXTC") >= 0 Then
                If Card.IndexOf("CRD40") < 0 Then
                    Card.Add("CRD40")
                End If
            End If

            If Card.IndexOf("CRD51") >= 0 Or Card.IndexOf("CRD52") >= 0 Or Card.IndexOf("CRD53") >= 0 Then
                If Card.IndexOf("CRD50") < 0 Then
                    Card.Add("CRD50")
                End If
            End If

            ' This runs after the child-to-parent steps, so a user with only CRD52 first gains
            ' CRD50 and then CRD00. CRD60 and CRD70 have no child codes here and count only when
            ' granted directly. CRD00 is appended whenever any of the seven section codes is
            ' present.
            If Card.IndexOf("CRD10") >= 0 Or Card.IndexOf("CRD20") >= 0 Or Card.IndexOf("CRD30") >= 0 Or Card.IndexOf("CRD40") >= 0 Or Card.IndexOf("CRD50") >= 0 Or Card.IndexOf("CRD60") >= 0 Or Card.IndexOf("CRD70") >= 0 Then
                Card.Add("CRD00")
            End If
        End If
    End Sub

    Private Sub CheckMapGrp()
        If Map.Count > 0 Then
            ' Either map section code implies MAP00; with neither, the list is left as loaded.
            If Map.IndexOf("MAP10") >= 0 Or Map.IndexOf("MAP20") >= 0 Then
                If Map.IndexOf("MAP00") < 0 Then
                    Map.Add("MAP00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckSysGrp()
        If Sys.Count > 0 Then
            ' SYS11 to SYS13 imply SYS10, and SYS21 to SYS23 imply SYS20. This drives the group
            ' and user menus in SetAccessRights.
            If Sys.IndexOf("SYS11") >= 0 Or Sys.IndexOf("SYS12") >= 0 Or Sys.IndexOf("SYS13") >= 0 Then
                If Sys.IndexOf("SYS10") < 0 Then
                    Sys.Add("SYS10")
                End If
            End If
            If Sys.IndexOf("SYS21") >= 0 Or Sys.IndexOf("SYS22") >= 0 Or Sys.IndexOf("SYS23") >= 0 Then
                If Sys.IndexOf("SYS20") < 0 Then
                    Sys.Add("SYS20")
                End If
            End If

            ' This comes after both parent steps, so SYS00 is added when only child codes were
            ' granted, e.g. SYS22 gives SYS20 and then SYS00.
            If Sys.IndexOf("SYS10") >= 0 Or Sys.IndexOf("SYS20") >= 0 Then
                If Sys.IndexOf("SYS00") < 0 Then
                    Sys.Add("SYS00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckDevGrp()
        If Device.Count > 0 Then
            ' Each block maps a digit family to its section code, e.g. DEV32 adds DEV30, which
            ' enables the PIN code menu. Each parent is added at most once because of its own
            ' IndexOf check.
            If Device.IndexOf("DEV11") >= 0 Or Device.IndexOf("DEV12") >= 0 Then
                If Device.IndexOf("DEV10") < 0 Then
                    Device.Add("DEV10")
                End If
            End If

            If Device.IndexOf("DEV21") >= 0 Then
                If Device.IndexOf("DEV20") < 0 Then
                    Device.Add("DEV20")
                End If
            End If

            If Device.IndexOf("DEV31") >= 0 Or Device.IndexOf("DEV32") >= 0 Or Device.IndexOf("DEV33") >= 0 Or Device.IndexOf("DEV34") >= 0 Or Device.IndexOf("DEV35") >= 0 Or Device.IndexOf("DEV36") >= 0 Then
                If Device.IndexOf("DEV30") < 0 Then
                    Device.Add("DEV30")
                End If
            End If

            If Device.IndexOf("DEV41") >= 0 Or Device.IndexOf("DEV42") >= 0 Or Device.IndexOf("DEV43") >= 0 Then
                If Device.IndexOf("DEV40") < 0 Then
                    Device.Add("DEV40")
                End If
            End If

            If Device.IndexOf("DEV51") >= 0 Or Device.IndexOf("DEV52") >= 0 Or Device.IndexOf("DEV53") >= 0 Then
                If Device.IndexOf("DEV50") < 0 Then
                    Device.Add("DEV50")
                End If
            End If

            If Device.IndexOf("DEV71") >= 0 Or Device.IndexOf("DEV72") >= 0 Or Device.IndexOf("DEV73") >= 0 Then
                If Device.IndexOf("DEV70") < 0 Then
                    Device.Add("DEV70")
                End If
            End If

            If Device.IndexOf("DEV81") >= 0 Or Device.IndexOf("DEV82") >= 0 Or Device.IndexOf("DEV83") >= 0 Then
                If Device.IndexOf("DEV80") < 0 Then
                    Device.Add("DEV80")
                End If
            End If

            If Device.IndexOf("DEV91") >= 0 Or Device.IndexOf("DEV92") >= 0 Or Device.IndexOf("DEV93") >= 0 Then
                If Device.IndexOf("DEV90") < 0 Then
                    Device.Add("DEV90")
                End If
            End If

            ' DEV60 has no child codes here and counts toward DEV00 only when granted directly.
            ' Like the other parents, DEV00 is added only if missing.
            If Device.IndexOf("DEV10") >= 0 Or Device.IndexOf("DEV20") >= 0 Or Device.IndexOf("DEV30") >= 0 Or Device.IndexOf("DEV40") >= 0 Or Device.IndexOf("DEV50") >= 0 Or Device.IndexOf("DEV60") >= 0 Or Device.IndexOf("DEV70") >= 0 Or Device.IndexOf("DEV80") >= 0 Or Device.IndexOf("DEV90") >= 0 Then
                If Device.IndexOf("DEV00") < 0 Then
                    Device.Add("DEV00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckAttdGrp()
        If Attd.Count > 0 Then
            ' Any of the five section codes adds the entry written exactly as "Attd00", matched
            ' and added in that mixed case.
            If Attd.IndexOf("ATD10") >= 0 Or Attd.IndexOf("ATD20") >= 0 Or Attd.IndexOf("ATD30") >= 0 Or Attd.IndexOf("ATD40") >= 0 Or Attd.IndexOf("ATD50") >= 0 Then
                If Attd.IndexOf("Attd00") < 0 Then
                    Attd.Add("Attd00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckCarParkGrp()
        If Me.CarPark.Count > 0 Then
            ' Any of CPK10 to CPK50 adds CPK00, which is the only car-park code SetAccessRights
            ' tests, so any car-park right enables the module menu.
            If Me.CarPark.IndexOf("CPK10") >= 0 Or Me.CarPark.IndexOf("CPK20") >= 0 Or Me.CarPark.IndexOf("CPK30") >= 0 Or Me.CarPark.IndexOf("CPK40") >= 0 Or Me.CarPark.IndexOf("CPK50") >= 0 Then
                If Me.CarPark.IndexOf("CPK00") < 0 Then
                    Me.CarPark.Add("CPK00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckLiftGrp()
        If Me.Lift.Count > 0 Then
            ' LFT11 to LFT13 imply LFT10, which in SetAccessRights enables both the lift
            ' floor-zone and floor-access menus.
            If Me.Lift.IndexOf("LFT11") >= 0 Or Me.Lift.IndexOf("LFT12") >= 0 Or Me.Lift.IndexOf("LFT13") >= 0 Then
                If Me.Lift.IndexOf("LFT10") < 0 Then
                    Me.Lift.Add("LFT10")
                End If
            End If
            If Me.Lift.IndexOf("LFT21") >= 0 Or Me.Lift.IndexOf("LFT22") >= 0 Or Me.Lift.IndexOf("LFT23") >= 0 Then
                If Me.Lift.IndexOf("LFT20") < 0 Then
                    Me.Lift.Add("LFT20")
                End If
            End If
            If Me.Lift.IndexOf("LFT31") >= 0 Or Me.Lift.IndexOf("LFT32") >= 0 Or Me.Lift.IndexOf("LFT33") >= 0 Then
                If Me.Lift.IndexOf("LFT30") < 0 Then
                    Me.Lift.Add("LFT30")
                End If
            End If
            ' This runs after the three parent steps so that child-only grants such as LFT31 still
            ' reach LFT00, which enables the lift module menu.
            If Me.Lift.IndexOf("LFT10") >= 0 Or Me.Lift.IndexOf("LFT20") >= 0 Or Me.Lift.IndexOf("LFT30") >= 0 Then
                If Me.Lift.IndexOf("LFT00") < 0 Then
                    Me.Lift.Add("LFT00")
                End If
            End If
        End If
    End Sub

    Private Sub CheckGAPB()
        If GAPB.Count > 0 Then
            ' GAP10, GAP20 or GAP30 adds GAP00, the code SetAccessRights tests for tsmMain_GAPB.
            If GAPB.IndexOf("GAP10") >= 0 Or GAPB.IndexOf("GAP20") >= 0 Or GAPB.IndexOf("GAP30") >= 0 Then
                If GAPB.IndexOf("GAP00") < 0 Then
                    GAPB.Add("GAP00")
                End If
            End If
        End If
    End Sub


End Class
