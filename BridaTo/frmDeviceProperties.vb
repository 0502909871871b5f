''' <summary>
''' Shows the properties of one door: on load it finds DoorTag's position in ReaderTag and reads the
''' entries at that same index from the parallel lists UnitNo, ControllerType, CommunicationType,
''' TerminalServer and IPAddress into text boxes. The caller must fill these public fields before
''' the form loads, and any error is written to the error log instead of being raised.
''' </summary>
Public Class frmDeviceProperties
    Public DoorTag As String
    Public DBPath As String
    Public ReaderTag As ArrayList
    Public UnitNo As ArrayList
    Public ControllerType As ArrayList
    Public CommunicationType As ArrayList
    Public TerminalServer As ArrayList
    Public IPAddress As ArrayList

    'log
    Dim LOG As New clsLogs.clsLogs

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Function GetControllerType(ByVal Value As String) As String
        Dim Result As String = ""
        ' The code is read as hexadecimal, so "0A" becomes 10 and maps to IPL-1500; a value
        ' outside 1 to 10 returns the empty string.
        Value = Val("&H" & Value)

        Select Case Value
            Case 1
                Result = "DAC100"
            Case 2
                Result = "DAC200"
            Case 3
                Result = "CPA300"
            Case 4
                Result = "LAC500"
            Case 5
                Result = "DAC270"
            Case 6
                Result = "CPA370"
            Case 7
                Result = "LAC570"
            Case 8
                Result = "IPD-1200"
            Case 9
                Result = "IPC-1300"
            Case 10
                Result = "IPL-1500"
        End Select

        Return Result
    End Function


    Private Sub LoadDoorInfo()
        Try
            ' A tag missing from ReaderTag gives -1, so the next lookup throws and the Catch logs
            ' it.
            Dim Index As Integer = ReaderTag.IndexOf(DoorTag)
            txtDoorTag.Text = DoorTag
            txtUnitNo.Text = UnitNo(Index)
            txtControllerType.Text = GetControllerType(ControllerType(Index))
            If CommunicationType(Index) = 1 Then
                txtCommType.Text = "COM Port"
                txtTermSvr.Visible = False
                lblTermSvr.Visible = False
            ElseIf CommunicationType(Index) = 2 Then
                txtCommType.Text = "Terminal Server"
                txtTermSvr.Visible = False
                lblTermSvr.Visible = False
                txtTermSvr.Text = TerminalServer(Index)
            ElseIf CommunicationType(Index) = 3 Then
                ' Only LAN/TCP shows the address box and its label, filled with the IP address.
                txtCommType.Text = "LAN/TCP"
                txtTermSvr.Text = IPAddress(Index)
                txtTermSvr.Visible = True
                lblTermSvr.Visible = True
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceProperties - LoadDoorInfo : " & ex.Message)
        End Try


    End Sub

    Private Sub frmDeviceProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDoorInfo()
    End Sub
End Class
