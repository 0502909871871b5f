Imports clsDB.clsDatabase
Imports System.Globalization

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Fixed to the en-US calendar so week and date arithmetic stays Gregorian whatever the
    ''' machine's regional settings.
    ''' </summary>
    Private MyCalendar As Calendar = CultureInfo.CreateSpecificCulture("en-US").Calendar
    ''' <summary>
    ''' VB bounds are inclusive, so each dimension holds 8 slots, indices 0 to 7.
    ''' </summary>
    Private tmpFixSchedule(7, 7) As String '1st index = def, shif_id; 2nd index = monday-sunday
    Private FixScheduleChanges(7, 7) As Boolean '1st index = def, shif_id; 2nd index = monday-sunday
    Private tmpFlexSchedule(8) As String
    Private FlexScheduleChanges(8) As Boolean
    Private StaffAttdDate As New ArrayList 'List of all str_att_id and Attd_Dates
    Private StaffList As New ArrayList 'List of all staff's str_att_id
    Private WorkSchdSet As New ArrayList 'List of all work schedules
    Private ModifiedAttd As New ArrayList
    Private WorkSchd(10, 7) As WorkSchedule
    Private FlexWorkSchd(10) As FlexWorkSchedule
    Private Schd(10) As Schedule
    Private CurrStaffTWorkHours As New ArrayList
    Private CurrStaffTWorkOT As New ArrayList
    Private IsModified As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is always released even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
