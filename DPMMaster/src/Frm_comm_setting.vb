''' <summary>
''' Dialog for editing the serial link settings. On load it fills the option lists, calls
''' Read_Comm_setting to load the shared BaudRate, Parity, StopBit and RelayAddress values, and
''' shows them as list selections. On OK it copies the selections back into those shared values and
''' writes each one to the current user's registry. It then reports whether every write succeeded
''' and closes with an OK result.
''' </summary>
Public Class Frm_comm_setting


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim result As Boolean

        ' The list index is stored, not the rate itself; picking "9600" stores 2.
        BaudRate = CType(ctrBaudRate.SelectedIndex, UInt32)
        Parity = CType(ctrParity.SelectedIndex, UInt32)
        StopBit = CType(ctrStopBit.SelectedIndex, UInt32)
        RelayAddress = Convert.ToUInt32(ctrRelayAddress.Value)
        CommPort = CType(ctrCommPort.SelectedItem, String)

        ' Each write is combined with And, which does not short-circuit, so every value is still
        ' written after an earlier failure.
        result = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "BaudRate", BaudRate)
        result = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "Parity", Parity) And result
        result = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "StopBit", StopBit) And result
        result = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "RelayAddress", RelayAddress) And result
        result = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "CommPort", CommPort) And result

        If (result = False) Then
            MessageBox.Show("Fail to update registry!", "Write registry", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Registry updated successfully!", "Write registry", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The dialog returns OK even when a registry write failed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Frm_comm_setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ctrBaudRate.Items.Clear()
        ctrParity.Items.Clear()
        ctrStopBit.Items.Clear()

        ' The order in which items are added sets the index saved for each choice, so reordering
        ' changes what stored values mean.
        ctrBaudRate.Items.Add("2400")
        ctrBaudRate.Items.Add("4800")
        ctrBaudRate.Items.Add("9600")
        ctrBaudRate.Items.Add("19200")
        ctrBaudRate.Items.Add("38400")
        ctrBaudRate.Items.Add("57600")


        ctrParity.Items.Add("None")
        ctrParity.Items.Add("Even")
        ctrParity.Items.Add("Odd")

        ctrStopBit.Items.Add("1")
        ctrStopBit.Items.Add("2")

        ' Runs after the lists are filled so the indices it returns can be selected.
        Read_Comm_setting()

        ctrRelayAddress.Value = RelayAddress
        ctrBaudRate.SelectedIndex = BaudRate
        ctrParity.SelectedIndex = Parity
        ctrStopBit.SelectedIndex = StopBit

        SerialPort1.Close()
    End Sub

    Private Sub ctrRelayAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrRelayAddress.GotFocus
        ' Highlights the first four characters so typing replaces the address.
        ctrRelayAddress.Select(0, 4)
    End Sub
End Class
