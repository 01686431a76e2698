' Polls a power meter over a serial link with Modbus-style read requests (function code 3) and
' shows the results on the main form. ReadStatus picks the slave address, opens the port, reads
' eight identification registers to learn the model, then hands off to ReadStatusDPM380 or
' ReadStatusDPM680. Those routines clear their buffers and send each register read up to six
' times. They unpack the reply bytes into GM_Regs or rawData, then call the display routines,
' which also highlight full energy counters from a flag word. Both read routines check the shared
' forcestop flag before updating the display. Helper routines format the port settings and load
' window settings from the registry.
Imports System.IO.Ports
Imports Janus.Windows.GridEX

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Unpacks the reply to the 68-register read into GM_Regs(0) to GM_Regs(67). Data begin at
    ''' rx_data(3), after slave ID, function code and byte count, and each register takes two bytes.
    ''' So register i uses rx_data(3 + 2i) and rx_data(4 + 2i), and register 67 ends at
    ''' rx_data(138).
    ''' </summary>
    Public Sub Comm_to_Status()


        Dim i As Integer

        For i = 0 To 67
            GM_Regs(i) = Combine_byte(rx_data(3 + i * 2), rx_data(4 + i * 2))
        Next i

    End Sub

    ''' <summary>
    ''' Unpacks a seven-register reply into GM_Regs(82) to GM_Regs(88) and leaves slots 68 to 81
    ''' untouched. Subtracting 82 maps the first register to rx_data(3) and rx_data(4), so
    ''' GM_Regs(88) comes from rx_data(15) and rx_data(16).
    ''' </summary>
    Public Sub Comm_to_Status2()

        Dim i As Integer

        For i = 82 To 88
            GM_Regs(i) = Combine_byte(rx_data(3 + (i - 82) * 2), rx_data(4 + (i - 82) * 2))
        Next i

    End Sub

    ''' <summary>
    ''' Reads one DM38 or DPM380 meter in three requests and fills GM_Regs before calling the
    ''' display routines. Each request carries a start address and register count ahead of the two
    ''' zero CRC slots. rx_OK is ByRef and is set with integers that convert to Boolean; the caller
    ''' tests it to decide whether to show a read error.
    ''' </summary>
    Private Sub ReadStatusDPM380(ByRef rx_OK As Boolean)

        Dim i, z, j As Integer
        Dim Parametersend() As Byte
        Static MyState As Integer = 0

        '*****************************************************************************
        '
        ' To send the Command Read Status
        '
        ' -----------------------------------------------------------------------------
        ' Request	                                Respond
        '
        ' slave ID 	1 byte	                        slave ID	                1 byte
        ' function code	1 byte	                    function code	            1 byte
        ' starting address HI	1 byte	            byte count	                1 byte
        ' starting address LO	1 byte	            CRC high	                1 byte
        ' No of register HI	1 byte            	CRC low	                    1 byte
        ' No of register LO	1 byte
        ' CRC high	            1 byte
        ' CRC low	            1 byte
        '*****************************************************************************

        Show_Status1("Reading from Gateway: " & Current_Add & "...", 0)
        ' Each request is sent up to six times; the first success sets rx_OK and leaves the loop.
        rx_OK = 0
        For i = 0 To 5
            ' Start address bytes 3 and 232 give register 3 x 256 + 232 = 1000, count 2. rx_OK
            ' from this read is reset before the meter reads, so only those reads decide the
            ' outcome.
            Parametersend = New Byte() {Current_Add, 3, 3, 232, 0, 2, 0, 0}

            If SendSerialData(Parametersend, Current_Add, 0) = 1 Then
                rx_OK = 1
                Exit For
            End If
        Next i


        ' Clears GM_Regs(0) to GM_Regs(88), so registers 68 to 81, which neither meter reply
        ' fills, read as zero.
        For i = 0 To 88
            GM_Regs(i) = 0
        Next i


        ' no_slave is set to 1 right before the test, so the meter reads below run on every call.
        no_slave = 1

        If no_slave <> 0 Then

            '**************************************************

            'Read Register for Float Data

            '**************************************************

            Show_Status1("Reading from Meter: " & Current_Add & "...", 0)
            rx_OK = 0
            For z = 0 To 5
                ' Start bytes 15 and 160 give register 15 x 256 + 160 = 4000; the count of 68
                ' matches the 68 slots Comm_to_Status fills.
                Parametersend = New Byte() {Current_Add, 3, 15, 160, 0, 68, 0, 0}

                If SendSerialData(Parametersend, Current_Add, 0) = 1 Then
                    rx_OK = 1
                    Comm_to_Status()
                    Exit For
                End If
            Next z


            ' If all six attempts fail, rx_OK stays 0 and the method returns without touching the
            ' display, so the caller reports a read error.
            If rx_OK = 0 Then
                Exit Sub
            End If


            '**************************************************
            'Read Register for check the Energy Full Flag 

            '***************************************************
            rx_OK = 0
            ' Start bytes 15 and 242 give register 4082. The seven registers 4082 to 4088
            ' therefore land in GM_Regs(82) to GM_Regs(88), the register number minus 4000, and
            ' GM_Regs(88) holds the energy-full bits.
            For j = 0 To 5
                'read no. of 16 bit register = 7
                Parametersend = New Byte() {Current_Add, 3, 15, 242, 0, 7, 0, 0}

                If SendSerialData(Parametersend, Current_Add, 0) = 1 Then
                    rx_OK = 1
                    Comm_to_Status2()
                    Exit For
                End If
            Next j

            If rx_OK = 0 Then
                Exit Sub
            End If
        End If


        ' A stop request seen after a successful read clears the flag and returns before the
        ' display is updated. rx_OK stays true, so the caller does not show an error.
        If forcestop = 1 Then
            forcestop = 0
            Show_Status1("Read stop", 0)
            Exit Sub
        End If


        ' DisplayEnergyFullFlag reads GM_Regs(88), so it has to run after Comm_to_Status2 has
        ' filled that slot.
        Status_to_Display()
        DisplayEnergyFullFlag()

        Show_Status1("Read OK", 0)
        MyState = 0

        ' With auto update on, the button stays disabled; it is re-enabled only for manual reads.
        If ctrAutoUpdate.Checked = False Then
            BtnUpdateStatus.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads a DPM680 meter with a single request for 88 registers from 4000 and fills rawData
    ''' through Comm_to_Status_680 before the DPM680 display routine runs. Unlike the DPM380 path,
    ''' it sends no request to register 1000 and does not fill GM_Regs.
    ''' </summary>
    Private Sub ReadStatusDPM680(ByRef rx_OK As Boolean)

        Dim z As Integer
        Dim Parametersend() As Byte
        Dim i As Integer
        Static MyState As Integer = 0

        '**************************************************
        '**************************************************

        'Read Register for Float Data

        '**************************************************


        For i = 0 To 255
            ' Clears rawData(0) to rawData(255), so bytes beyond those the reply supplies read as
            ' zero.
            rawData(i) = 0
        Next i


        no_slave = 1

        If no_slave <> 0 Then

            Show_Status1("Reading from Meter: " & Current_Add & "...", 0)
            rx_OK = False
            For z = 0 To 5
                ' 68 + 20 = 88 registers, or 176 bytes, which covers rawData(0) to rawData(175) as
                ' read by Status_to_Display_DPM680.
                Parametersend = New Byte() {Current_Add, 3, 15, 160, 0, 68 + 20, 0, 0}

                If SendSerialData(Parametersend, Current_Add, 0) = 1 Then
                    rx_OK = True
                    Comm_to_Status_680()
                    Exit For
                End If
            Next z


            ' Failure after six attempts leaves rx_OK False and skips the display.
            If rx_OK = False Then
                Exit Sub
            End If

        End If


        ' As in the DPM380 path, a stop request returns with rx_OK still True, so no error is
        ' reported.
        If forcestop = 1 Then
            forcestop = 0
            Show_Status1("Read stop", 0)
            Exit Sub
        End If


        Status_to_Display_DPM680()
        DisplayEnergyFullFlag()

        Show_Status1("Read OK", 0)
        MyState = 0

        If ctrAutoUpdate.Checked = False Then
            BtnUpdateStatus.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs one polling cycle. It chooses the address, opens the port, identifies the model from
    ''' eight registers at address 0 and dispatches to that model's read routine. On any failure it
    ''' reports the error and stops both timers.
    ''' </summary>
    Private Sub ReadStatus()
        Dim yr_active As String
        Dim yr_maker As String
        Dim stateYR As Boolean

        Dim mydevice As String
        Dim yrready_for_dis As Integer
        Dim countdelay As Integer
        Dim NAKdetect As Integer
        Dim Parametersend() As Byte
        NAKdetect = 0

        ' The address for this cycle is taken before RelayAddress advances, so sequential mode
        ' reads the current meter and prepares the next. Example with ctrNoOfMeter = 3:
        ' RelayAddress 3 reads meter 3, then 3 + 1 > 3 wraps it to 1.
        Current_Add = RelayAddress

        'Determine which meter to read
        If ctrReadSeq.Checked = True Then
            'Read in sequential manner depending on the number of meters
            If (RelayAddress + 1) > ctrNoOfMeter.Value Then
                RelayAddress = 1
            Else
                RelayAddress = RelayAddress + 1
            End If
        End If

        ' If the port cannot be opened, the error path runs without any request being sent.
        If Not OpenSerialPort() Then GoTo error_exit_stateYR

        'This is to identify the device model
        Show_Status1("Reading from Meter: " & Current_Add & "...", 0)
        stateYR = 0
        For countdelay = 0 To 5

            ' Eight registers from address 0 give 16 data bytes at rx_data(3) to rx_data(18). The
            ' first eight are read as model characters and the next six as yr_active.
            Parametersend = New Byte() {Current_Add, 3, 0, 0, 0, 8, 0, 0}

            If SendSerialData(Parametersend, Current_Add, 0) = 1 Then
                stateYR = 1
                mydevice = Chr(rx_data(3))
                mydevice = mydevice & Chr(rx_data(4))
                mydevice = mydevice & Chr(rx_data(5))
                mydevice = mydevice & Chr(rx_data(6))
                mydevice = mydevice & Chr(rx_data(7))
                mydevice = mydevice & Chr(rx_data(8))
                mydevice = mydevice & Chr(rx_data(9))
                mydevice = mydevice & Chr(rx_data(10))

                yr_active = Chr(rx_data(11))
                yr_active = yr_active & Chr(rx_data(12))
                yr_active = yr_active & Chr(rx_data(13))
                yr_active = yr_active & Chr(rx_data(14))
                yr_active = yr_active & Chr(rx_data(15))
                yr_active = yr_active & Chr(rx_data(16))

                ' Me.Text also serves as the selected model for the dispatch below. Both DPM380
                ' codes get the DPM380 title and icon, and each icon is loaded from a resource
                ' embedded under the form's type.
                If mydevice = DM38_Model Then
                    Me.Text = "DM38"
                    Me.Icon = New Icon(Me.GetType(), "DM38.ico")
                    yrready_for_dis = 1
                ElseIf mydevice = DPM380_Model Then
                    Me.Text = "DPM380"
                    Me.Icon = New Icon(Me.GetType(), "DPM380.ico")
                    yrready_for_dis = 1
                ElseIf mydevice = DPM380_Ila_Model Then
                    Me.Text = "DPM380"
                    Me.Icon = New Icon(Me.GetType(), "DPM380.ico")
                    yrready_for_dis = 1
                ElseIf mydevice = DPM680_Model Then
                    Me.Text = "DPM680"
                    Me.Icon = New Icon(Me.GetType(), "DPM680.ico")
                    yrready_for_dis = 1
                Else
                    ' An unknown model leaves stateYR set, so no model read runs and the method
                    ' exits without reporting an error.
                    Me.Text = "Unknown"
                    yrready_for_dis = 0
                End If

                yr_maker = "Dorlaria"
                Exit For
            End If
        Next countdelay

        'Using the identified device information, read the latest status from the device
        If stateYR = 0 Then
            GoTo error_exit_stateYR
        End If

        ' DM38 and DPM380 share one routine. stateYR is passed ByRef and replaced with that
        ' routine's result.
        If Me.Text = "DM38" Or Me.Text = "DPM380" Then
            ReadStatusDPM380(stateYR)
        ElseIf Me.Text = "DPM680" Then
            ReadStatusDPM680(stateYR)
        End If

        If stateYR = 0 Then
            GoTo error_exit_stateYR
        End If

        Exit Sub

' A stop request takes priority over error reporting and returns without touching the button or
' the timers.
error_exit_stateYR:
        If forcestop = 1 Then
            forcestop = 0
            Show_Status1("Read stop", 0)
            Exit Sub
        End If

        If NAKdetect = 1 Then
            Show_Status1("Error! Wrong target device!", 1)
            ' Unchecking auto update here also makes the check below re-enable the button.
            ctrAutoUpdate.Checked = False
        Else
            Show_Status1("Read Error", 1)
        End If

        If ctrAutoUpdate.Checked = False Then
            BtnUpdateStatus.Enabled = True
        End If

        ' Both timers are stopped on any read error, so automatic polling halts after an error.
        Timer3.Enabled = False
        Timer4.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds a line of baud rate with bps, parity, stop bits and port name, each looked up from
    ''' tables indexed by the stored settings, and shows N/A when no port is set. The text goes to
    ''' StatusLabel2 when the first tab is selected and to StatusLabel5 otherwise.
    ''' </summary>
    Private Sub Show_Comm_setting()
        Dim temp         As String = ""
        ' COM parameters
        temp = temp & BRATE(BaudRate) & "bps"
        temp = temp & ", " & PRITY_SHOW(Parity)
        temp = temp & ", " & SBIT(StopBit)
        If CommPort <> "" Then
            temp = temp & ", " & CommPort
        Else
            temp = temp & ", N/A"
        End If
        If UiTab1.TabPages(0).Selected Then
            StatusLabel2.Text = temp
        Else
            StatusLabel5.Text = temp
        End If
    End Sub

    ''' <summary>
    ''' Loads auto-update and font settings from the current user's registry key, falls back to
    ''' defaults when the key or a value cannot be read, and builds FontUsed from the result.
    ''' </summary>
    Private Sub Read_Window_setting()
        Dim fontName As String
        Dim fontSize As Single
        Dim fStyle As FontStyle
        Dim ff As New FontDialog
        Dim rk As Microsoft.Win32.RegistryKey = Nothing
        Dim KeyName As String = "SOFTWARE\Dorlaria\DPM_Master\"

        Try
            ' Open the key containing our settings.
            rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyName, False)
        Catch ex As Exception
            ' An open failure only warns; rk stays Nothing and the blocks below fall back to
            ' defaults.
            MsgBox("Cannot read from registry!" & _
                   vbCr & ex.Message & vbCr & "Using default settings.", MsgBoxStyle.Exclamation)
            Exit Try
        End Try

        Try
            If Not rk Is Nothing Then
                'Check auto update 
                AutoUpdate = rk.GetValue("AutoUpdate", 0)
                ' A nonzero value leaves ctrAutoUpdate as it is; only zero unchecks it.
                If AutoUpdate <> 0 Then
                Else
                    ctrAutoUpdate.Checked = False
                End If

            End If

            'Check auto update interval
            AutoUpdateInterval = rk.GetValue("AutoUpdateInterval", 0)
            ' A stored interval outside the control's Minimum to Maximum range is ignored and the
            ' control keeps its value. When rk is Nothing, the GetValue call above throws, and the
            ' Catch sets AutoUpdate to 0 and the interval to 1.
            If AutoUpdateInterval < ctrAutoUpdateInterval.Minimum Or AutoUpdateInterval > ctrAutoUpdateInterval.Maximum Then
            Else
                ctrAutoUpdateInterval.Value = AutoUpdateInterval
            End If

        Catch ex As Exception
            AutoUpdate = 0
            AutoUpdateInterval = 1
            ctrAutoUpdateInterval.Value = AutoUpdateInterval
        End Try


        Try
            fontName = rk.GetValue("FontName", "Arial")
            ' Sizes above 36 fall back to 12, and Int drops any fraction, so 10.7 becomes 10.
            fontSize = Int(rk.GetValue("FontSize", 9))
            If fontSize > 36 Then fontSize = 12
            ' The flags are compared with the string True. fStyle starts at zero, which is
            ' Regular, and Italic is ORed onto Bold when both flags are set.
            If rk.GetValue("FontBold", False) = "True" Then fStyle = FontStyle.Bold
            If rk.GetValue("FontItalic", False) = "True" Then fStyle = fStyle Or FontStyle.Italic
        Catch ex As Exception
            ' This also runs when rk is Nothing, since any GetValue call then throws.
            fontName = "Arial"
            fontSize = 9
            fStyle = FontStyle.Regular
        End Try

        FontUsed = New Font(fontName, Int(fontSize), fStyle)
        ' The key is closed only if it was opened.
        If rk IsNot Nothing Then rk.Close()
    End Sub

    ''' <summary>
    ''' Tests a 1-based bit position: MyBit 1 selects mask 1 and MyBit 4 selects 2^3 = 8. Example:
    ''' MyByte 18 with MyBit 2 gives 18 And 2 = 2, so True. The mask is a Short, so MyBit must lie
    ''' in 1 to 15 for it to fit.
    ''' </summary>
    Public Function ExamineBit(ByVal MyByte, ByVal MyBit) As Boolean
        Dim BitPos As Short

        BitPos = 2 ^ (MyBit - 1)            ' Get mask to select a bit inMyByte.
        ExamineBit = (MyByte And BitPos) > 0 ' See if bit is set.

    End Function

    ' In DPM380 - not enough sampling time to capture energy full flag, therefore must read 
    ' from the DPM380
    Public Sub DisplayEnergyFullFlag()
        ' Bits 1 to 5 of GM_Regs(88) each turn one energy field yellow when set and back to white
        ' when clear. Example: a value of 9 sets bits 1 and 4, highlighting nebRealEnergyN and
        ' nebRealEnergyP.
        If ExamineBit(GM_Regs(88), 1) = True Then
            nebRealEnergyN.BackColor = System.Drawing.Color.Yellow
        Else
            nebRealEnergyN.BackColor = System.Drawing.Color.White
        End If

        If ExamineBit(GM_Regs(88), 2) = True Then
            nebReactiveEnergyN.BackColor = System.Drawing.Color.Yellow
        Else
            nebReactiveEnergyN.BackColor = System.Drawing.Color.White
        End If

        If ExamineBit(GM_Regs(88), 3) = True Then
            nebApparentEnergy.BackColor = System.Drawing.Color.Yellow
        Else
            nebApparentEnergy.BackColor = System.Drawing.Color.White
        End If

        If ExamineBit(GM_Regs(88), 4) = True Then
            nebRealEnergyP.BackColor = System.Drawing.Color.Yellow
        Else
            nebRealEnergyP.BackColor = System.Drawing.Color.White
        End If

        If ExamineBit(GM_Regs(88), 5) = True Then
            nebReactiveEnergyP.BackColor = System.Drawing.Color.Yellow
        Else
            nebReactiveEnergyP.BackColor = System.Drawing.Color.White
        End If

    End Sub

    ''' <summary>
    ''' Decodes rawData at fixed byte offsets: 8-byte energy counters at 0, 8 and 16; 4-byte values
    ''' at 24 to 35; 2-byte power factor and frequency at 36 and 38; more 4-byte values from 40 to
    ''' 163; and six 2-byte THD values from 164 to 175. Real and reactive quantities pass through
    ''' checkSign, but apparent power, currents and voltages do not. Scaling examples: current 12345
    ''' x 0.001 shows 12.345, voltage 2301 x 0.1 shows 230.1, frequency 5000 x 0.01 shows 50, power
    ''' factor 950 x 0.001 shows 0.95.
    ''' </summary>
    Public Sub Status_to_Display_DPM680()

        '****************************************************************************************
        'Real Energy
        '****************************************************************************************

        'Read data & display
        nebRealEnergyN.Text = Combine_8byte(rawData(0), rawData(1), rawData(2), rawData(3), rawData(4), rawData(5), rawData(6), rawData(7))

        '****************************************************************************************
        'Apparent Energy
        '****************************************************************************************
        nebApparentEnergy.Text = Combine_8byte(rawData(8), rawData(9), rawData(10), rawData(11), rawData(12), rawData(13), rawData(14), rawData(15))

        '****************************************************************************************
        'Reactive Energy
        '****************************************************************************************
        nebReactiveEnergyN.Text = Combine_8byte(rawData(16), rawData(17), rawData(18), rawData(19), rawData(20), rawData(21), rawData(22), rawData(23))
        '***************************************************************************************
        'Total Real Power
        '***************************************************************************************
        nebTotRealPower.Text = checkSign(Combine_4byte(rawData(24), rawData(25), rawData(26), rawData(27)))

        '***************************************************************************************
        'Total Apparent Power
        '***************************************************************************************
        nebTotApparentPower.Text = Combine_4byte(rawData(28), rawData(29), rawData(30), rawData(31))

        '***************************************************************************************
        'Total Reactive Power
        '***************************************************************************************
        nebTotReactivePower.Text = checkSign(Combine_4byte(rawData(32), rawData(33), rawData(34), rawData(35)))

        '***************************************************************************************
        'Total Power Factor
        '***************************************************************************************
        nebTotPowerFactor.Text = Combine_byte(rawData(36), rawData(37)) * 0.001

        '***************************************************************************************
        'Frequency
        '***************************************************************************************
        nebFrequency.Text = Combine_byte(rawData(38), rawData(39)) * 0.01

        '***************************************************************************************
        'Current - Phase A
        'Unit = A x 10^(-3)
        '***************************************************************************************
        nebCurrent_A.Text = Combine_4byte(rawData(40), rawData(41), rawData(42), rawData(43)) * 0.001


        '***************************************************************************************
        'Current - Phase B
        'Unit = A x 10^(-3)
        '***************************************************************************************
        nebCurrent_B.Text = Combine_4byte(rawData(44), rawData(45), rawData(46), rawData(47)) * 0.001


        '***************************************************************************************
        'Current - Phase C
        'Unit = A x 10^(-3)
        '***************************************************************************************
        nebCurrent_C.Text = Combine_4byte(rawData(48), rawData(49), rawData(50), rawData(51)) * 0.001


        '***************************************************************************************
        'Current - Neutral
        'Unit = A x 10^(-3)
        '***************************************************************************************
        nebCurrent_N.Text = Combine_4byte(rawData(52), rawData(53), rawData(54), rawData(55)) * 0.001

        '***************************************************************************************
        'Line-Line Voltage AB
        'Unit in dV
        '***************************************************************************************
        nebVoltageAB.Text = Combine_4byte(rawData(56), rawData(57), rawData(58), rawData(59)) * 0.1

        '***************************************************************************************
        'Line-Line Voltage BC
        'Unit in dV
        '***************************************************************************************
        nebVoltageBC.Text = Combine_4byte(rawData(60), rawData(61), rawData(62), rawData(63)) * 0.1

        '***************************************************************************************
        'Line-Line Voltage AC
        'Unit in dV
        '***************************************************************************************
        nebVoltageAC.Text = Combine_4byte(rawData(64), rawData(65), rawData(66), rawData(67)) * 0.1

        '***************************************************************************************
        'Line-Neutral Voltage AN
        'Unit in dV
        '***************************************************************************************
        nebVoltageAN.Text = Combine_4byte(rawData(68), rawData(69), rawData(70), rawData(71)) * 0.1

        '***************************************************************************************
        'Line-Neutral Voltage BN
        'Unit in dV
        '***************************************************************************************
        nebVoltageBN.Text = Combine_4byte(rawData(72), rawData(73), rawData(74), rawData(75)) * 0.1

        '***************************************************************************************
        'Line-Neutral Voltage CN
        'Unit in dV
        '***************************************************************************************
        nebVoltageCN.Text = Combine_4byte(rawData(76), rawData(77), rawData(78), rawData(79)) * 0.1

        '***************************************************************************************
        'Real Power Phase - A
        'Unit in W
        '***************************************************************************************
        nebRealPower_A.Text = checkSign(Combine_4byte(rawData(80), rawData(81), rawData(82), rawData(83)))

        '***************************************************************************************
        'Real Power Phase - B
        'Unit in W
        '***************************************************************************************
        nebRealPower_B.Text = checkSign(Combine_4byte(rawData(84), rawData(85), rawData(86), rawData(87)))


        '***************************************************************************************
        'Real Power Phase - C
        'Unit in W
        '***************************************************************************************
        nebRealPower_C.Text = checkSign(Combine_4byte(rawData(88), rawData(89), rawData(90), rawData(91)))

        '***************************************************************************************
        'Apparent Power Phase - A
        'Unit in VA
        '***************************************************************************************
        nebApparentPower_A.Text = Combine_4byte(rawData(92), rawData(93), rawData(94), rawData(95))

        '***************************************************************************************
        'Apparent Power Phase - B
        'Unit in VA
        '***************************************************************************************
        nebApparentPower_B.Text = Combine_4byte(rawData(96), rawData(97), rawData(98), rawData(99))

        '***************************************************************************************
        'Apparent Power Phase - C
        'Unit in VA
        '***************************************************************************************
        nebApparentPower_C.Text = Combine_4byte(rawData(100), rawData(101), rawData(102), rawData(103))


        '***************************************************************************************
        'Reactive Power Phase - A
        'Unit in VAR
        '***************************************************************************************
        nebReactivePower_A.Text = checkSign(Combine_4byte(rawData(104), rawData(105), rawData(106), rawData(107)))

        '***************************************************************************************
        'Reactive Power Phase - B
        'Unit in VAR
        '***************************************************************************************
        nebReactivePower_B.Text = checkSign(Combine_4byte(rawData(108), rawData(109), rawData(110), rawData(111)))

        '***************************************************************************************
        'Reactive Power Phase - C
        'Unit in VAR
        '***************************************************************************************
        nebReactivePower_C.Text = checkSign(Combine_4byte(rawData(112), rawData(113), rawData(114), rawData(115)))


        '***************************************************************************************
        'Current Demand - A
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebCurrentDemandA.Text = (Combine_4byte(rawData(116), rawData(117), rawData(118), rawData(119)) * 0.001)

        '***************************************************************************************
        'Current Demand - B
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebCurrentDemandB.Text = (Combine_4byte(rawData(120), rawData(121), rawData(122), rawData(123)) * 0.001)

        '***************************************************************************************
        'Current Demand - C
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebCurrentDemandC.Text = (Combine_4byte(rawData(124), rawData(125), rawData(126), rawData(127)) * 0.001)

        '***************************************************************************************
        'Total Real Power Demand
        'Unit in W
        '***************************************************************************************
        nebRealPowerDemand.Text = checkSign(Combine_4byte(rawData(128), rawData(129), rawData(130), rawData(131)))

        '***************************************************************************************
        'Total Reactive Power Demand
        'Unit in VAR
        '***************************************************************************************
        nebReactivePowerDemand.Text = checkSign(Combine_4byte(rawData(132), rawData(133), rawData(134), rawData(135)))

        '***************************************************************************************
        'Total Apparent Power Demand
        'Unit in VA
        '***************************************************************************************
        nebApparentPowerDemand.Text = Combine_4byte(rawData(136), rawData(137), rawData(138), rawData(139))


        '***************************************************************************************
        'Positive Sequence Current
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebPosSeqCurrent.Text = (Combine_4byte(rawData(140), rawData(141), rawData(142), rawData(143)) * 0.001)

        '***************************************************************************************
        'Negative Sequence Current
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebNegSeqCurrent.Text = (Combine_4byte(rawData(144), rawData(145), rawData(146), rawData(147)) * 0.001)

        '***************************************************************************************
        'Zero Sequence Current
        'Unit in A x 10^(-3)
        '***************************************************************************************
        nebZeroSeqCurrent.Text = (Combine_4byte(rawData(148), rawData(149), rawData(150), rawData(151)) * 0.001)

        '***************************************************************************************
        'Positive Sequence Voltage
        'Unit in dV
        '***************************************************************************************
        nebPosSeqPhaseVolt.Text = Combine_4byte(rawData(152), rawData(153), rawData(154), rawData(155)) * 0.1

        '***************************************************************************************
        'Negative Sequence Voltage
        'Unit in dV
        '***************************************************************************************
        nebNegSeqPhaseVolt.Text = Combine_4byte(rawData(156), rawData(157), rawData(158), rawData(159)) * 0.1

        '***************************************************************************************
        'Zero Sequence Voltage
        'Unit in dV
        '***************************************************************************************
        nebZeroSeqPhaseVolt.Text = Combine_4byte(rawData(160), rawData(161), rawData(162), rawData(163)) * 0.1

        '***************************************************************************************
        'Current THD - Phase A
        'Unit in %
        '***************************************************************************************
        nebCurrentTHD_A.Text = Combine_byte(rawData(164), rawData(165)) * 0.1

        '***************************************************************************************
        'Current THD - Phase B
        'Unit in %
        '***************************************************************************************
        nebCurrentTHD_B.Text = Combine_byte(rawData(166), rawData(167)) * 0.1

        '***************************************************************************************
        'Current THD - Phase C
        'Unit in %
        '***************************************************************************************
        nebCurrentTHD_C.Text = Combine_byte(rawData(168), rawData(169)) * 0.1


        '***************************************************************************************
        'Voltage THD - Phase A
        'Unit in %
        '***************************************************************************************
        nebVoltageTHD_A.Text = Combine_byte(rawData(170), rawData(171)) * 0.1

        '***************************************************************************************
        'Voltage THD - Phase B
        'Unit in %
        '***************************************************************************************
        nebVoltageTHD_B.Text = Combine_byte(rawData(172), rawData(173)) * 0.1

        '***************************************************************************************
        'Voltage THD - Phase C
        'Unit in %
        '***************************************************************************************
        nebVoltageTHD_C.Text = Combine_byte(rawData(174), rawData(175)) * 0.1

        '***************************************************************************************
        'Disable unsupported features in DPM680
        '***************************************************************************************
        nebMaxRealPowerDemand.Text = Not_Applicable
        ' The maximum real power demand field is not filled for this model, so it shows
        ' Not_Applicable and is disabled and centred.
        nebMaxRealPowerDemand.Enabled = False
        nebMaxRealPowerDemand.TextAlign = HorizontalAlignment.Center
        ' Each demand and sequence field filled above is set enabled and right-aligned on every
        ' call, so whatever state these controls held before is replaced after each DPM680 read.
        nebRealPowerDemand.Enabled = True
        nebRealPowerDemand.TextAlign = HorizontalAlignment.Right

        nebReactivePowerDemand.Enabled = True
        nebReactivePowerDemand.TextAlign = HorizontalAlignment.Right

        nebApparentPowerDemand.Enabled = True
        nebApparentPowerDemand.TextAlign = HorizontalAlignment.Right

        nebPosSeqPhaseVolt.Enabled = True
        nebPosSeqPhaseVolt.TextAlign = HorizontalAlignment.Right

        nebNegSeqPhaseVolt.Enabled = True
        nebNegSeqPhaseVolt.TextAlign = HorizontalAlignment.Right

        nebZeroSeqPhaseVolt.Enabled = True
        nebZeroSeqPhaseVolt.TextAlign = HorizontalAlignment.Right

        nebPosSeqCurrent.Enabled = True
        nebPosSeqCurrent.TextAlign = HorizontalAlignment.Right

        nebNegSeqCurrent.Enabled = True
        nebNegSeqCurrent.TextAlign = HorizontalAlignment.Right

        nebZeroSeqCurrent.Enabled = True
        nebZeroSeqCurrent.TextAlign = HorizontalAlignment.Right

        nebCurrentDemandA.Enabled = True
        nebCurrentDemandA.TextAlign = HorizontalAlignment.Right

        nebCurrentDemandB.Enabled = True
        nebCurrentDemandB.TextAlign = HorizontalAlignment.Right

        nebCurrentDemandC.Enabled = True
        nebCurrentDemandC.TextAlign = HorizontalAlignment.Right

    End Sub

End Class
