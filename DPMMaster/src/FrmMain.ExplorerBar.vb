' Drives the main window: on load it reads communication and window settings, refuses a second
' running instance, labels the explorer bar and asks for a password when one is stored. Explorer
' bar clicks switch UiTab1 between its status and settings pages or open the password options
' dialog. The auto-update checkbox starts or stops Timer1, and Comm_to_Status_680 copies received
' bytes into rawData.
Imports Janus.Windows.ExplorerBar

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents explorerBarHome As Janus.Windows.ExplorerBar.ExplorerBar

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form1 = Me
        Read_Comm_setting()
        Show_Comm_setting()
        Read_Window_setting()
        Me.UiTab1.Visible = False
        Me.UiTab1.Enabled = False

        ' A named mutex is shared across processes, and WaitOne with a zero timeout returns False
        ' at once when another instance already holds it.
        objMutex = New System.Threading.Mutex(False, "DPM Master")
        If Not objMutex.WaitOne(0, False) Then
            objMutex.Close()
            objMutex = Nothing

            ' After the message, End stops the process without running the rest of the load.
            MsgBox("DPM Master already running")
            End

        End If
        explorerBarHome.Groups("GrpDPM").Items("Status").Text = "Meter Status"
        explorerBarHome.Groups("GrpDPM").Items("Configuration").Text = "Meter Settings"

        explorerBarHome.Groups("GrpDPM").Items("Status").ToolTipText = "View Status of Meter - Combined Overcurrent and Earth Fault Relay"
        explorerBarHome.Groups("GrpDPM").Items("Configuration").ToolTipText = "View and Change Settings of Meter - Combined Overcurrent and Earth Fault Relay"
        explorerBarHome.Groups("GrpAdmin").Items("Password").ToolTipText = "Set/Change Password"

        Me.Text = "DPM Master Modules"
        explorerBarHome.Groups("GrpDPM").Text = "DPM Master"
        'open up Password Entry Form here - if needed

        Password = read_password()
        ' An empty stored password skips the prompt; otherwise the form stays hidden until
        ' PswdEnter returns, then closes if keyed_in_password equals the cancel marker string.
        If Password <> "" Then
            Me.Hide()
            PswdEnter.Password = Password
            PswdEnter.ShowDialog()
            If keyed_in_password = "The password entering has been canceled hahaha" Then
                Me.Close()
            Else
                Me.Show()
            End If
        End If
    End Sub


    Private Sub explorerBarHome_ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs) Handles explorerBarHome.ItemClick
        ' Each branch exits after handling its key, so tab pages 0 and 1 are never both visible;
        ' any other key leaves the view unchanged.
        If e.Item.Key.Equals("Status") Then

            Me.UiTab1.Visible = True
            Me.UiTab1.Enabled = True
            Me.UiTab1.TabPages.Item(0).TabVisible = True
            Me.UiTab1.TabPages.Item(0).Enabled = True
            Me.UiTab1.TabPages.Item(0).Selected = True
            Me.UiTab1.TabPages.Item(1).Enabled = False
            Me.UiTab1.TabPages.Item(1).TabVisible = False
            ttbPrint.Enabled = True
            Exit Sub
        End If
        If e.Item.Key.Equals("Configuration") Then
            Me.UiTab1.Visible = True
            Me.UiTab1.Enabled = True
            Me.UiTab1.TabPages.Item(0).Enabled = False
            Me.UiTab1.TabPages.Item(0).TabVisible = False
            Me.UiTab1.TabPages.Item(1).TabVisible = True
            Me.UiTab1.TabPages.Item(1).Enabled = True
            Me.UiTab1.TabPages.Item(1).Selected = True
            ttbPrint.Enabled = True
            Exit Sub
        End If

        If e.Item.Key.Equals("Password") Then
            Me.UiTab1.Visible = False
            ttbPrint.Enabled = False
            PswdOption.Dispose()
            PswdOption.ShowDialog()
            Exit Sub
        End If

    End Sub

    Private Sub ctrAutoUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrAutoUpdate.CheckedChanged
        If ctrAutoUpdate.Checked = True Then
            ' Value is in seconds, so 5 gives a 5000 ms interval; ReadStatus runs once now so the
            ' first reading does not wait a full tick.
            Timer1.Interval = ctrAutoUpdateInterval.Value * 1000
            Timer1.Enabled = True
            BtnUpdateStatus.Enabled = False
            ReadStatus()
        Else
            Timer1.Enabled = False
            BtnUpdateStatus.Enabled = True
        End If
        to_Write_Window_settings()
    End Sub

    Public Sub Comm_to_Status_680()

        Dim R1 As Integer

        ' Skips the first three received bytes: rawData(0) gets rx_data(3) and rawData(175) gets
        ' rx_data(178), so rx_data must hold at least 179 entries.
        For R1 = 0 To 175
            rawData(R1) = rx_data(R1 + 3)
        Next

    End Sub

End Class
