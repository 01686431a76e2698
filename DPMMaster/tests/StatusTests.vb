Imports Microsoft.Win32

Public Class StatusTests

    ''' <summary>
    ''' Opens a fresh main form on the Meter Status page, then connects the meter helper at the
    ''' given address. In these tests addresses 1, 2 and 3 answer as DM38, DPM380 and DPM680, and
    ''' address 9 gets no reply.
    ''' </summary>
    Private Shared Function StatusTab(ByVal address As Integer) As FrmMain
        Dim form = Ui.MainForm()
        Ui.ClickItem(form, "Meter Status")
        Meter.Connect(address)
        Return form
    End Function

    <Fact>
    Public Sub ReadsADM38AndShowsItsReadings()
        Ui.Run(Sub()
                   ' A read sets the form caption to the model that answered and the status label
                   ' to "Read OK".
                   Dim form = StatusTab(1)
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("DM38", form.Text)
                   Assert.Equal("Read OK", form.StatusLabel1.Text)
                   Assert.Equal("12345", form.nebRealEnergyP.Text)
                   Assert.Equal("-1000", form.nebTotReactivePower.Text)
                   Assert.Equal("-500", form.nebRealPower_C.Text)
                   Assert.Equal("0.950", form.nebTotPowerFactor.Text)
                   Assert.Equal("50.00", form.nebFrequency.Text)
                   Assert.Equal("12.345", form.nebCurrent_A.Text)
                   Assert.Equal("230.1", form.nebVoltageAN.Text)
                   Assert.Equal("3.5", form.nebCurrentTHD_A.Text)
                   Assert.Equal("15500", form.nebMaxRealPowerDemand.Text)
                   ' Readings the DM38 lacks show Not_Applicable, and their boxes are disabled.
                   Assert.Equal(Not_Applicable, form.nebPosSeqCurrent.Text)
                   Assert.False(form.nebPosSeqCurrent.Enabled)
                   ' Register 4088 holds 5: bits 1 and 3, negative real energy and apparent energy.
                   Assert.Equal({Color.Yellow, Color.White, Color.Yellow, Color.White, Color.White},
                                {form.nebRealEnergyN.BackColor, form.nebReactiveEnergyN.BackColor, form.nebApparentEnergy.BackColor,
                                 form.nebRealEnergyP.BackColor, form.nebReactiveEnergyP.BackColor})
                   ' The button is enabled again once the read ends.
                   Assert.True(form.BtnUpdateStatus.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadsADPM680AndShowsItsReadings()
        Ui.Run(Sub()
                   Dim form = StatusTab(3)
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("DPM680", form.Text)
                   Assert.Equal("Read OK", form.StatusLabel1.Text)
                   Assert.Equal("54321", form.nebRealEnergyN.Text)
                   Assert.Equal("65432", form.nebApparentEnergy.Text)
                   Assert.Equal("-500", form.nebTotReactivePower.Text)
                   Assert.Equal("-10", form.nebReactivePower_C.Text)
                   Assert.Equal("10.1", form.nebPosSeqCurrent.Text)
                   Assert.Equal("230", form.nebPosSeqPhaseVolt.Text)
                   Assert.Equal("19000", form.nebApparentPowerDemand.Text)
                   ' Max real power demand is shown for the DM38 but is not applicable on the
                   ' DPM680.
                   Assert.Equal(Not_Applicable, form.nebMaxRealPowerDemand.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMeterThatDoesNotAnswerIsAReadError()
        Ui.Run(Sub()
                   Dim form = StatusTab(9)
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("Read Error", form.StatusLabel1.Text)
                   ' A failed read also turns the status label red, and the button is still
                   ' enabled afterwards.
                   Assert.Equal(Color.Red, form.StatusLabel1.ForeColor)
                   Assert.True(form.BtnUpdateStatus.Enabled)

                   ' A port that cannot be opened, after a good read, is a read error too.
                   Meter.Connect(1)
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("Read OK", form.StatusLabel1.Text)
                   ' Closing the port and pointing CommPort at a device path that cannot be opened
                   ' makes OpenSerialPort return False. The next update then reports an error
                   ' instead of keeping the earlier good reading.
                   SerialPort1.Close()
                   CommPort = "/dev/ttyUSB7"
                   Assert.False(OpenSerialPort())
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("Read Error", form.StatusLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoUpdateReadsAtOnceThenEveryIntervalAndIsKeptForTheNextStart()
        Ui.Run(Sub()
                   Dim form = StatusTab(1)
                   ' The interval box steps by 1 at 5 and above, and by 0.1 below 5. From 5, a
                   ' raise to 5.1 lands on 6 with increment 1, and a drop to 4 lands on 4.9 with
                   ' increment 0.1.
                   form.ctrAutoUpdateInterval.Value = 5D
                   form.ctrAutoUpdateInterval.Value = 5.1D
                   Assert.Equal(6D, form.ctrAutoUpdateInterval.Value)
                   Assert.Equal(1D, form.ctrAutoUpdateInterval.Increment)
                   form.ctrAutoUpdateInterval.Value = 5D
                   form.ctrAutoUpdateInterval.Value = 4D
                   Assert.Equal(4.9D, form.ctrAutoUpdateInterval.Value)
                   Assert.Equal(0.1D, form.ctrAutoUpdateInterval.Increment)
                   form.ctrAutoUpdateInterval.Value = 2D

                   ' Checking auto update reads at once, disables the manual button, and sets
                   ' Timer1 to the interval in milliseconds: 2 × 1000 = 2000.
                   form.ctrAutoUpdate.Checked = True
                   Assert.Equal("Read OK", form.StatusLabel1.Text)
                   Assert.False(form.BtnUpdateStatus.Enabled)
                   Assert.Equal(2000, form.Timer1.Interval)
                   ' The value 5050 in register 4019 is shown as 50.50, so the frequency is
                   ' divided by 100. The wait proves the timer read the meter again.
                   Meter.Write(1, 4019, 5050)
                   Ui.WaitFor(Function() form.nebFrequency.Text = "50.50")
                   ' The interval is stored as the string "2", and AutoUpdate is stored as -1, the
                   ' integer form of True.
                   Ui.WaitFor(Function() Registry.CurrentUser.OpenSubKey("SOFTWARE\Dorlaria\DPM_Master\").GetValue("AutoUpdateInterval") = "2")
                   Assert.Equal(-1, Registry.CurrentUser.OpenSubKey("SOFTWARE\Dorlaria\DPM_Master\").GetValue("AutoUpdate"))
                   form.ctrAutoUpdate.Checked = False
                   ' Restoring 5000 keeps the frequency at 50.00, which the DM38 test expects.
                   Meter.Write(1, 4019, 5000)
                   form.Close()

                   ' A new form reads the saved interval back from the registry.
                   form = Ui.MainForm()
                   Assert.Equal(2D, form.ctrAutoUpdateInterval.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadsInSequenceUpToTheNumberOfMeters()
        Ui.Run(Sub()
                   Dim form = StatusTab(1)
                   form.ctrReadSeq.Checked = True
                   ' With read in sequence on and three meters, each click moves to the next
                   ' address and wraps from 3 back to 1, so the fourth read reaches the DM38
                   ' again.
                   form.ctrNoOfMeter.Value = 3
                   Dim titles As New List(Of String)
                   For i = 1 To 4
                       form.BtnUpdateStatus.PerformClick()
                       titles.Add(form.Text)
                   Next
                   Assert.Equal({"DM38", "DPM380", "DPM680", "DM38"}, titles)
               End Sub)
    End Sub

    <Fact>
    Public Sub CommunicationSettingsAreSavedShownAndUsed()
        Ui.Run(Sub()
                   Dim form = StatusTab(1)
                   ' The handler is set before the click because the dialog is modal. Inside it,
                   ' AnswerMessageBox is set up before OK, so the confirmation box is closed and
                   ' its text kept in Ui.Messages.
                   Ui.WhenShown(Of Frm_comm_setting)(Sub(dialog)
                                                          Assert.Contains(Meter.Port, dialog.ctrCommPort.Items.Cast(Of String)())
                                                          dialog.ctrCommPort.SelectedItem = Meter.Port
                                                          ' Baud rate index 2 is saved as "2", and it is shown
                                                          ' and used as 9600bps. Parity index 0 is None.
                                                          dialog.ctrBaudRate.SelectedIndex = 2
                                                          dialog.ctrParity.SelectedIndex = 0
                                                          dialog.ctrRelayAddress.Value = 2
                                                          Ui.AnswerMessageBox()
                                                          dialog.OK_Button.PerformClick()
                                                      End Sub)
                   ' StatusLabel2 has no PerformClick, so Ui.Click raises its Click event to open
                   ' the settings dialog.
                   Ui.Click(form.StatusLabel2)
                   Assert.Equal("Registry updated successfully!", Ui.Messages.Last())
                   Assert.Equal("9600bps, None, 1, " & Meter.Port, form.StatusLabel2.Text)
                   Dim saved = Registry.CurrentUser.OpenSubKey("SOFTWARE\Dorlaria\DPM_Master\")
                   Assert.Equal({"2", "0", "2", Meter.Port}, {"BaudRate", "Parity", "RelayAddress", "CommPort"}.Select(Function(n) CStr(saved.GetValue(n))))

                   ' The relay address 2 set in the dialog makes the next update reach the DPM380.
                   form.BtnUpdateStatus.PerformClick()
                   Assert.Equal("DPM380", form.Text)
                   Assert.Equal(9600, SerialPort1.BaudRate)
               End Sub)
    End Sub

    <Fact>
    Public Sub Crc16IsTheModbusChecksum()
        Dim frame() As Byte = {1, 3, 0, 0, 0, 8, 0, 0}
        ' CRC_16 fills its last two arguments. Passing frame(7) and frame(6) puts the low byte
        ' 0x44 first and the high byte 0x0C after it, which is the Modbus order for frame 01 03 00
        ' 00 00 08.
        CRC_16(frame, 5, frame(7), frame(6))
        Assert.Equal({&H44, &HC}, {frame(6), frame(7)})
    End Sub

    <Fact>
    Public Sub ReadingsKeepTheirSign()
        ' Combine_word puts the first word high, so 65535 and 65036 give 0xFFFFFE0C. checkSign
        ' reads that as -500, because 0x10000 − 0xFE0C = 500. A clear top word keeps 15000
        ' positive.
        Assert.Equal(-500L, checkSign(Combine_word(65535, 65036)))
        Assert.Equal(15000L, checkSign(Combine_word(0, 15000)))
        ' Combine_8byte takes its first argument as the most significant byte. Bytes that are all
        ' 255 except a final 254 give -2 in two's complement.
        Assert.Equal(&H100000000000000L, Combine_8byte(1, 0, 0, 0, 0, 0, 0, 0))
        Assert.Equal(-2L, Combine_8byte(255, 255, 255, 255, 255, 255, 255, 254))
    End Sub

    <Fact>
    Public Sub AnExceptionReplyOrAClosedPortIsNoAnswer()
        Ui.Run(Sub()
                   Meter.Connect(1)
                   OpenSerialPort()
                   ' This function 3 request asks for one register at 0x1388. The meter answers
                   ' with function byte 0x83, a Modbus exception reply, which is 0x03 with its
                   ' high bit set.
                   Dim unheld() As Byte = {1, 3, &H13, &H88, 0, 1, 0, 0}
                   Assert.Equal(80, SendSerialData(unheld, 1, 0))
                   Assert.Equal(&H83, rx_data(1))

                   Meter.Read(1, 4019, 1)
                   SerialPort1.Close()
                   ' The same request for register 0x0FB3 (4019) returns 0 once the port is
                   ' closed.
                   Dim frequency() As Byte = {1, 3, &HF, &HB3, 0, 1, 0, 0}
                   Assert.Equal(0, SendSerialData(frequency, 1, 0))
               End Sub)
    End Sub

End Class
