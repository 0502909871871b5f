' Turns stored codes and identifiers into readable text for the report viewer. GetName looks up a
' staff number in the Personnel table and falls back to the number itself. GetScheduleName maps a
' set number from 1 to 10 to a lettered label. GetGroupFunctionText sorts a group function code
' into its family by substring and passes it to that family's lookup table; each table returns the
' code unchanged when it has no entry. Only GetName touches outside state, through DBPath, LOG and
' a database object it creates and closes on every call.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

#Region "Other Functions"
    ''' <summary>
    ''' Returns the Name of the first Personnel row whose StaffNo matches. If the query succeeds
    ''' with no rows, or the query reports failure, the staff number itself is returned, so the
    ''' report still shows an identifier. If an exception is thrown, an empty string is returned
    ''' instead.
    ''' </summary>
    Private Function GetName(ByVal sStaffNo As String) As String

        Dim sSQL As String
        Dim sData As ArrayList
        Dim DB As clsDB.clsDatabase
        Dim User() As String
        Dim sResult As String

        ' Each single quote is doubled so a staff number such as O'Neil stays inside the SQL
        ' string literal.
        sSQL = "SELECT Name FROM Personnel WHERE StaffNo = '" & Replace(sStaffNo, "'", "''") & "'"
        ' Preset to the input so that the no-row and failed-query paths both return the staff
        ' number without setting it again.
        sResult = sStaffNo
        sData = New ArrayList
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLQuery(sSQL, sData) Then
                If sData.Count > 0 Then
                    ' Each returned row arrives as one string with its fields separated by "|".
                    ' Only Name is selected, so field 0 of the first row is the name.
                    User = Split(sData(0), "|")
                    sResult = User(0)
                End If
            Else
                ' A failed query is only logged. It falls through to return the staff number
                ' rather than an empty string.
                LOG.WriteErrLog(0, "frmReportViewer - GetName : Failed to retrieve info from Personnel table <" & sSQL & ">")
            End If

            Return sResult
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetName : " & ex.Message)
            Return ""
        Finally
            ' Runs after the Return on every path, success, failure or exception, so the
            ' connection opened for this one lookup is always closed.
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds "Schedule " followed by a letter, where 1 gives A and 10 gives J. For example, "3"
    ''' gives "Schedule C". Any value outside 1 to 10 matches no case and returns "Schedule " with
    ''' its trailing space.
    ''' </summary>
    Private Function GetScheduleName(ByVal WorkschdSetNo As String) As String

        Dim sName As String = "Schedule "
        ' The string parameter is compared against numeric Case values, so "3" matches Case 3
        ' through Visual Basic's implicit conversion.
        Select Case WorkschdSetNo
            Case 1
                sName = sName & "A"
            Case 2
                sName = sName & "B"
            Case 3
                sName = sName & "C"
            Case 4
                sName = sName & "D"
            Case 5
                sName = sName & "E"
            Case 6
                sName = sName & "F"
            Case 7
                sName = sName & "G"
            Case 8
                sName = sName & "H"
            Case 9
                sName = sName & "I"
            Case 10
                sName = sName & "J"
        End Select

        Return sName

    End Function

    ''' <summary>
    ''' Dispatch works on the uppercased code, so "crd11" resolves the same as "CRD11". A code that
    ''' no family recognises comes back uppercased, not exactly as passed in.
    ''' </summary>
    Private Function GetGroupFunctionText(ByVal GroupFuncCode As String) As String

        Dim sResult As String = ""

        GroupFuncCode = GroupFuncCode.ToUpper

        ' InStr finds the family tag anywhere in the code, not only at the start. The branches are
        ' tested in order, so a code containing two tags takes the earlier branch.
        If InStr(GroupFuncCode, "CRD") > 0 Then
            sResult = GetCardGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "MAP") > 0 Then
            sResult = GetMapGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "SYS") > 0 Then
            sResult = GetSystemGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "DEV") > 0 Then
            sResult = GetDeviceGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "TMR") > 0 Then
            ' The timer, timezone and reporting families each have one fixed code with a name. Any
            ' other code in those families is shown as the code itself.
            If GroupFuncCode = "TMR00" Then
                sResult = "Timer"
            Else
                sResult = GroupFuncCode
            End If
        ElseIf InStr(GroupFuncCode, "TMZ") > 0 Then
            If GroupFuncCode = "TMZ00" Then
                sResult = "Timezone"
            Else
                sResult = GroupFuncCode
            End If
        ElseIf InStr(GroupFuncCode, "ATD") > 0 Then
            sResult = GetTimeAttdGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "RPT") > 0 Then
            If GroupFuncCode = "RPT00" Then
                sResult = "Reporting"
            Else
                sResult = GroupFuncCode
            End If
        ElseIf InStr(GroupFuncCode, "CPK") > 0 Then
            sResult = GetCarParkGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "LFT") > 0 Then
            sResult = GetLiftGroupFunction(GroupFuncCode)
        ElseIf InStr(GroupFuncCode, "VST") > 0 Then
            sResult = GetVisitorFunction(GroupFuncCode)
        Else
            sResult = GroupFuncCode
        End If

        Return sResult

    End Function

    ''' <summary>
    ''' Keys are exact five-character uppercase codes. The first digit groups the subject: 1 is
    ''' card, 2 is personnel, 3 is department, 4 is position and 5 is card category. The second
    ''' digit is usually the action: 1 is add, 2 is edit and 3 is delete. For example, "CRD42" gives
    ''' "Edit Position".
    ''' </summary>
    Private Function GetCardGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""

        Select Case GrpFunc
            Case "CRD11"
                sResult = "Add Card"
            Case "CRD12"
                sResult = "Edit Card"
            Case "CRD13"
                sResult = "Delete Card"
            Case "CRD14"
                sResult = "Upload/Remove Card"
            Case "CRD15"
                sResult = "User Defined"
            Case "CRD16"
                sResult = "Show Masked PIN"
            Case "CRD21"
                sResult = "Add Personnel"
            Case "CRD22"
                sResult = "Edit Personnel"
            Case "CRD23"
                sResult = "Delete Personnel"
            Case "CRD31"
                sResult = "Add Department"
            Case "CRD32"
                sResult = "Edit Department"
            Case "CRD33"
                sResult = "Delete Department"
            Case "CRD41"
                sResult = "Add Position"
            Case "CRD42"
                sResult = "Edit Position"
            Case "CRD43"
                sResult = "Delete Position"
            Case "CRD51"
                sResult = "Add Card Category"
            Case "CRD52"
                sResult = "Edit Card Category"
            Case "CRD53"
                sResult = "Delete Card Category"
            Case "CRD60"
                sResult = "Locate Card"
            Case "CRD70"
                sResult = "Temporary Card"
            ' An unlisted code in the family, such as "CRD17", is returned as it is, so the report
            ' shows the raw code instead of a blank.
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    Private Function GetMapGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""

        Select Case GrpFunc
            Case "MAP10"
                sResult = "MAP Design"
            Case "MAP20"
                sResult = "Area"
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    ''' <summary>
    ''' Follows the same pattern as the card table: 1x codes cover system groups and 2x codes cover
    ''' system users, with 1, 2 and 3 for add, edit and delete.
    ''' </summary>
    Private Function GetSystemGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""

        Select Case GrpFunc
            Case "SYS11"
                sResult = "Add System Group"
            Case "SYS12"
                sResult = "Edit System Group"
            Case "SYS13"
                sResult = "Delete System Group"
            Case "SYS21"
                sResult = "Add System User"
            Case "SYS22"
                sResult = "Edit System User"
            Case "SYS23"
                sResult = "Delete System User"
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    ''' <summary>
    ''' The first digit picks the subject: readers and devices, PIN-only codes, door timers, door
    ''' timezones, floorzone, door accessibility, floor accessibility and holidays. For most
    ''' subjects the second digit is the action. The PIN-only group also has upload, remove and
    ''' clear-all entries, from 34 to 36.
    ''' </summary>
    Private Function GetDeviceGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""

        Select Case GrpFunc
            Case "DEV11"
                sResult = "Edit Reader Settings"
            Case "DEV12"
                sResult = "Send Reader Settings"
            Case "DEV21"
                sResult = "Send Device Settings"
            Case "DEV31"
                sResult = "Add PIN Only Code"
            Case "DEV32"
                sResult = "Edit PIN Only Code"
            Case "DEV33"
                sResult = "Delete PIN Only Code"
            Case "DEV34"
                sResult = "Upload PIN Only Code"
            Case "DEV35"
                sResult = "Remove PIN Only Code"
            Case "DEV36"
                sResult = "Clear All PIN Only Code"
            Case "DEV41"
                sResult = "Add Door Timer"
            Case "DEV42"
                sResult = "Edit Door Timer"
            Case "DEV43"
                sResult = "Delete Door Timer"
            Case "DEV51"
                sResult = "Add Door Timezone"
            Case "DEV52"
                sResult = "Edit Door Timezone"
            Case "DEV53"
                sResult = "Delete Door Timezone"
            Case "DEV60"
                sResult = "Floorzone"
            Case "DEV71"
                sResult = "Add Door Accessibility"
            Case "DEV72"
                sResult = "Edit Door Accessibility"
            Case "DEV73"
                sResult = "Delete Door Accessibility"
            Case "DEV81"
                sResult = "Add Floor Accessibility"
            Case "DEV82"
                sResult = "Edit Floor Accessibility"
            Case "DEV83"
                sResult = "Delete Floor Accessibility"
            Case "DEV91"
                sResult = "Add Holiday"
            Case "DEV92"
                sResult = "Edit Holiday"
            Case "DEV93"
                sResult = "Delete Holiday"
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    ''' <summary>
    ''' Time-attendance codes step by tens, from ATD10 to ATD50, with one name per code and no
    ''' separate actions.
    ''' </summary>
    Private Function GetTimeAttdGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""
        Select Case GrpFunc
            Case "ATD10"
                sResult = "Work Schedule"
            Case "ATD20"
                sResult = "Process Data"
            Case "ATD30"
                sResult = "Attendance Report"
            Case "ATD40"
                sResult = "Attendance Editor"
            Case "ATD50"
                sResult = "Attendance Reader"
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    ''' <summary>
    ''' Car park codes also step by tens, with each step naming a different action on car park
    ''' users.
    ''' </summary>
    Private Function GetCarParkGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""
        Select Case GrpFunc
            Case "CPK10"
                sResult = "Add Car Park User"
            Case "CPK20"
                sResult = "Edit Car Park User"
            Case "CPK30"
                sResult = "Delete Car Park User"
            Case "CPK40"
                sResult = "Upload/Remove Car Park User"
            Case "CPK50"
                sResult = "Car Park User Information"

            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

    ''' <summary>
    ''' Lift codes are grouped by first digit: 1x covers floor zone and lift accessibility, 2x
    ''' covers floor selection and 3x covers floorzone. For example, "LFT32" gives "Edit Floorzone".
    ''' </summary>
    Private Function GetLiftGroupFunction(ByVal GrpFunc As String) As String

        Dim sResult As String = ""
        Select Case GrpFunc
            Case "LFT11"
                sResult = "Edit Lift Floor Zone"
            Case "LFT12"
                sResult = "Add New Lift Accessibility"
            Case "LFT13"
                sResult = "Edit New Lift Accessibility"
            Case "LFT14"
                sResult = "Delete New Lift Accessibility"
            Case "LFT21"
                sResult = "Add Floor Selection"
            Case "LFT22"
                sResult = "Edit Floor Selection"
            Case "LFT23"
                sResult = "Delete Floor Selection"
            Case "LFT31"
                sResult = "Add Floorzone"
            Case "LFT32"
                sResult = "Edit Floorzone"
            Case "LFT33"
                sResult = "Delete Floorzone"
            Case Else
                sResult = GrpFunc
        End Select

        Return sResult

    End Function

#End Region

End Class
