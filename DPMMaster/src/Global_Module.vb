' Holds the program's shared state and the helpers used to talk to meters over a serial line. The
' state includes the serial settings, the shared SerialPort, the receive buffer and text fields
' for readings. Read_Comm_setting loads the settings from the current user's registry key, checks
' them and writes repaired values back. It must run before OpenSerialPort, because BaudRate,
' Parity and StopBit are indexes into the BRATE, PRITY and SBIT tables. SendSerialData adds a
' CRC_16 checksum and sends the request. It then collects the reply into rx_data and waits on
' Timer1 until Timer1_Elapsed clears Timer1_Run. The Combine_ helpers then rebuild big-endian
' numbers from rx_data.
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Timers
Imports System.Windows.Forms

Module Global_Module
    Friend Form1 As FrmMain
    Public keyed_in_password As String
    Public busy_reading As Boolean

    Public Const SLAVE_RD As Integer = 89
    Public Const TOTAL_SLAVE As Integer = 16
    Public Const READ_TRY_COUNT As Integer = 5
    Public Const READ_TRY_COUNT2 As Integer = 2
    Public Const WRITE_TRY_COUNT As Integer = 10

    Public Const OC_EF_RLY As String = "Meter"
    Public Const EF_RLY As String = "MK3200"

    Public Const MyName As String = "DPM Master"
    Public Version As String = "Ver 2.0"
    Public Copyright As String = "Dorlaria 2012"


    Public Const Not_Applicable As String = "Not Applicable"
    Public Const DM38_Model As String = "00030000"
    Public Const DPM380_Model As String = "00030100"
    Public Const DPM380_Ila_Model As String = "00030300"
    Public Const DPM680_Model As String = "00030200"
    Public Const DPM380 As String = "DPM380"
    Public Const DPM680 As String = "DPM680"
    Public Const DM38 As String = "DM38"


    ''' <summary>
    ''' Upper bound is Total_setting - 1, so buffer1 has 101 entries, indexes 0 to 100.
    ''' </summary>
    Private Const Total_setting As Integer = 101
    Public buffer1(Total_setting - 1) As UInt32

    ''' <summary>
    ''' BaudRate, Parity and StopBit hold table indexes, not line values. RelayAddress holds the
    ''' actual device address, kept in 1 to 255.
    ''' </summary>
    Public RelayAddress, BaudRate, Parity, StopBit As UInt32

    Public CommPort As String
    Public model As String

    ''' <summary>
    ''' SBIT values match the StopBits enum (One = 1, Two = 2).
    ''' </summary>
    Public SBIT() As Integer = {1, 2}
    Public BRATE() As Integer = {2400, 4800, 9600, 19200, 38400, 57600}
    ''' <summary>
    ''' PRITY values match the Parity enum (None = 0, Odd = 1, Even = 2) and line up with
    ''' PRITY_SHOW. For example, index 1 gives 2, which is Even.
    ''' </summary>
    Public PRITY() As Integer = {0, 2, 1}
    Public PRITY_SHOW() As String = {"None", "Even", "Odd"}
    ''' <summary>
    ''' OpenSerialPort configures and opens this shared port, and SendSerialData writes to and reads
    ''' from it.
    ''' </summary>
    Public WithEvents SerialPort1 As New SerialPort
    ' Fires once for each Start, so that no late Elapsed stops the next Start.
    Private WithEvents Timer1 As New System.Timers.Timer With {.AutoReset = False}
    ''' <summary>
    ''' Set to 1 just before Timer1.Start. SendSerialData spins until Timer1_Elapsed sets it back to
    ''' 0.
    ''' </summary>
    Private Timer1_Run As Integer
    Public FailCount As Integer
    ''' <summary>
    ''' Declared with upper bound 256, so it has 257 bytes. SendSerialData stops storing at 255
    ''' bytes, which keeps it inside the array.
    ''' </summary>
    Public rx_data(256) As Byte
    Public rx_count As Integer
    Public no_slave As Integer

    ''' <summary>
    ''' Set to 1 for the duration of SendSerialData and cleared before it returns.
    ''' </summary>
    Public ReEntry As Integer = 0
    Public forcestop As Integer = 0

    Public FontUsed As Font


    Public Frequency As String
    Public TotalPF As String
    Public RealPowerL1, RealPowerL2, RealPowerL3 As String
    Public TotalRealPower As String
    Public ApparentPowerL1, ApparentPowerL2, ApparentPowerL3 As String
    Public TotalApparentPower As String
    Public ReactivePowerL1, ReactivePowerL2, ReactivePowerL3 As String
    Public TotalReactivePower As String
    Public VoltageV12, VoltageV23, VoltageV31 As String
    Public VoltageV1, VoltageV2, VoltageV3 As String
    Public VoltTHDL1, VoltTHDL2, VoltTHDL3 As String
    Public CurrL1, CurrL2, CurrL3, CurrLn As String
    Public CurrTHDL1, CurrTHDL2, CurrTHDL3 As String
    Public RealEnergy, ApparentEnergy, ReactiveEnergy As String
    Public RealPowerDemand As String
    Public MaxRealPowerDemand As String
    Public ApparentPowerDemand As String
    Public ReactivePowerDemand As String
    Public SeqCurrP, SeqCurrN, ZeroSeqCurr As String
    Public CurrDemandA, CurrDemandB, CurrDemandC As String
    Public RealEnergyN As String
    Public ReactiveEnergyN As String
    Public MeterType As String
    Public ReportType As String, MeterStatusRpt As String = "METER_STATUS", MeterSettingRpt As String = "METER_SETTING", MeterSettingTbl As New DataTable

    ''' <summary>
    ''' Returns True only when the form exists and has not been disposed; Nothing gives False.
    ''' </summary>
    Public Function CheckForm(ByVal Frm As Form) As Boolean

        If Not IsNothing(Frm) Then
            If Not Frm.IsDisposed Then
                Return True
            End If
        Else
            Return False
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns False on any exception. Only the seven RegistryHive values listed are mapped, and
    ''' DynData goes to the PerformanceData root. If SetValue throws, the subkey is not closed.
    ''' </summary>
    Public Function WriteToRegistry(ByVal ParentKeyHive As RegistryHive, _
                                    ByVal SubKeyName As String, _
                                    ByVal ValueName As String, _
                                    ByVal Value As Object) As Boolean

        'Used to write to a key in the windows registry.

        'If function succeeds, True is returned, otherwise False.

        'Pass a Registry value type to ParentKeyHive so 
        'something can be saved to the Windows Registry. For 
        'example RegistryHive.CurrentUser.

        'Pass the SubKeyName string variable that will contain
        'the name the sub key you specify. The function will 
        'automatically create the sub key if it doesn't exist yet.
        'Example: "My program\Settings"

        'Pass the ValueName string to specify the name of the value 
        'that will contain your setting.

        'Pass the Value object, which will contain the actual value
        'you want to save.

        'Variables
        Dim ParentKey As RegistryKey = Nothing
        Dim SubKey As RegistryKey
        'Open the parent key
        Try
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    ParentKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    ParentKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    ParentKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    ParentKey = Registry.PerformanceData
                Case RegistryHive.LocalMachine
                    ParentKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    ParentKey = Registry.PerformanceData
                Case RegistryHive.Users
                    ParentKey = Registry.Users
            End Select

            'Open the sub key
            SubKey = ParentKey.OpenSubKey(SubKeyName, True)
            'Create it if it could not be opened
            If SubKey Is Nothing Then SubKey = ParentKey.CreateSubKey(SubKeyName)

            'Save value
            SubKey.SetValue(ValueName, Value)
            WriteToRegistry = True

            SubKey.Close()

        Catch ex As Exception

            WriteToRegistry = False
        End Try


    End Function

    ''' <summary>
    ''' Each value is range-checked against its table. A bad value is replaced and written back, so
    ''' the next run reads a valid one.
    ''' </summary>
    Public Sub Read_Comm_setting()
        Dim reg As RegistryKey = Nothing
        Dim PathName As String
        Dim str As String
        Dim val As UInt32
        Dim aa As UInt32

        PathName = "SOFTWARE\Dorlaria\DPM_Master\"

        Try
            reg = Registry.CurrentUser.OpenSubKey(PathName, False)
        Catch ex As Exception

            MsgBox("Cannot read from registry!" + vbCr + ex.Message + vbCr + "Using default settings.", MsgBoxStyle.Exclamation)
        End Try

        If Not reg Is Nothing Then

            Try


                'baudrate
                val = reg.GetValue("BaudRate", False)
                If val > BRATE.Length - 1 Then
                    BaudRate = BRATE.Length - 1
                    WriteToRegistry(RegistryHive.CurrentUser, PathName, "BaudRate", BaudRate)
                Else
                    BaudRate = val
                End If

                'parity
                val = reg.GetValue("Parity", 0)
                ' Anything above 2 becomes index 1, which is Even in PRITY.
                If val > 2 Then
                    Parity = 1
                    WriteToRegistry(RegistryHive.CurrentUser, PathName, "Parity", Parity)
                Else
                    Parity = val
                End If

                'stop bit
                val = reg.GetValue("StopBit", 0)
                If val > 1 Then
                    StopBit = 0
                    WriteToRegistry(RegistryHive.CurrentUser, PathName, "StopBit", StopBit)
                Else
                    StopBit = val
                End If

                'relay address
                val = reg.GetValue("RelayAddress", 0)
                ' Address 0 and anything above 255 fall back to address 1.
                If val = 0 Or val > 255 Then
                    RelayAddress = 1
                    WriteToRegistry(RegistryHive.CurrentUser, PathName, "RelayAddress", RelayAddress)
                Else
                    RelayAddress = val
                End If

                ' commport
                str = reg.GetValue("CommPort", 0)
                Try
                    ' Takes the text after the first three characters. "COM12" gives "12", which
                    ' converts to 12 and is accepted. "0" gives "", whose conversion throws, so aa
                    ' stays 0 and the port falls back to COM1.
                    aa = Mid(str, 4, 5)
                Catch
                End Try
                If aa >= 1 And aa <= 256 Then
                    CommPort = str
                Else
                    CommPort = "COM1"
                    WriteToRegistry(RegistryHive.CurrentUser, PathName, "CommPort", CommPort)
                End If


            Catch
                ' Reached when a stored value cannot be converted to UInt32. CommPort is not reset
                ' here.
                default_Comm_setting()
            End Try

            reg.Close()

        Else
            default_Comm_setting()
        End If

        ' The list is rebuilt from the ports present now, so a saved port that no longer exists is
        ' replaced.
        Frm_comm_setting.ctrCommPort.Items.Clear()


        For Each sValue As String In My.Computer.Ports.SerialPortNames
            Frm_comm_setting.ctrCommPort.Items.Add(sValue)
        Next


        ' With no ports at all, CommPort is emptied, which makes a later OpenSerialPort fail.
        If Frm_comm_setting.ctrCommPort.Items.Count = 0 Then
            Frm_comm_setting.ctrCommPort.Enabled = False
            CommPort = ""
        Else
            Frm_comm_setting.ctrCommPort.Enabled = True
            ' Each non-matching item sets the selection to index 0 until a match overrides it. For
            ' example, with saved COM3 and ports COM1, COM3, the first pass selects COM1 and the
            ' second selects COM3. With no match, the first port stays selected.
            For Each item As Object In Frm_comm_setting.ctrCommPort.Items
                If CommPort = item Then
                    Frm_comm_setting.ctrCommPort.SelectedItem = item
                    Exit For
                Else
                    Frm_comm_setting.ctrCommPort.SelectedIndex = 0

                End If
            Next

            ' The chosen port is saved back, whether or not it changed.
            CommPort = Frm_comm_setting.ctrCommPort.SelectedItem
            WriteToRegistry(RegistryHive.CurrentUser, PathName, "CommPort", CommPort)

        End If

    End Sub

    ''' <summary>
    ''' Index 4 is 38400 baud, parity index 1 is Even, and stop-bit index 0 is one stop bit.
    ''' </summary>
    Private Sub default_Comm_setting()
        BaudRate = 4
        Parity = 1
        StopBit = 0
        RelayAddress = 1
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "BaudRate", BaudRate)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "Parity", Parity)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "StopBit", StopBit)
        WriteToRegistry(RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "RelayAddress", RelayAddress)

    End Sub


    ''' <summary>
    ''' The caller must leave two spare bytes at the end of tx_data, because they are overwritten
    ''' with the CRC. With a = 1, reading stops at the first frame from Addr whose CRC checks;
    ''' otherwise it runs until a read timeout or 255 bytes. Returns 1 for a valid reply, 80 for a
    ''' valid reply with bit 7 of the second byte set, and 0 for anything else, including a CRC
    ''' mismatch.
    ''' </summary>
    Public Function SendSerialData(ByRef tx_data() As Byte, ByVal Addr As Integer, ByVal a As Integer) As Integer

        Dim crcLow, crcHigh As Byte
        Dim good_data As Boolean

        Dim Temp As Single
        Dim max As Integer


        Dim CommStatus As Integer = 0

        ReEntry = 1

        ' CRC_16 treats total as an inclusive last index, so Length - 3 covers every byte before
        ' the two CRC bytes. The low byte goes at Length - 2 and the high byte last.
        CRC_16(tx_data, tx_data.Length - 3, tx_data(tx_data.Length - 1), tx_data(tx_data.Length - 2))


        rx_count = 0

        Try


            ' Drops any bytes left over from an earlier exchange, so they are not read as part of
            ' this reply.
            Do

                If SerialPort1.BytesToRead = 0 Then Exit Do
                SerialPort1.ReadByte()
            Loop While SerialPort1.BytesToRead <> 0


            good_data = False

            System.Windows.Forms.Application.DoEvents()

            'Send data
            SerialPort1.Write(tx_data, 0, tx_data.Length)


            ' Wait Response
            max = BRATE(BaudRate)

            ' ReadTimeout applies to each ReadByte call, so it limits the silence allowed between
            ' bytes. For an 8-byte request, 2400 baud gives 150 * 8 / 5 = 240 ms. At 9600, 8 / 4 =
            ' 2 gives 200 ms. At 19200, 8 / 10 = 0.8 is raised to 1, giving 100 ms.
            Select Case max
                Case 2400
                    SerialPort1.ReadTimeout = 150 * tx_data.Length / 5
                Case 4800
                    SerialPort1.ReadTimeout = 120 * tx_data.Length / 5
                Case 9600
                    Temp = tx_data.Length / 4
                    If Temp < 1 Then Temp = 1
                    SerialPort1.ReadTimeout = 100 * Temp
                Case 19200
                    Temp = tx_data.Length / 10
                    If Temp < 1 Then Temp = 1
                    SerialPort1.ReadTimeout = 100 * Temp
                Case 38400
                    SerialPort1.ReadTimeout = 100
                Case Else
                    Temp = tx_data.Length / 30
                    If Temp < 1 Then Temp = 1
                    SerialPort1.ReadTimeout = 100 * Temp
            End Select

            While Not good_data

                Try

                    'for those rx with long internal gap
                    System.Windows.Forms.Application.DoEvents()

                    rx_data(rx_count) = CByte(SerialPort1.ReadByte)
                    rx_count += 1

                    If rx_count = 255 Then good_data = True

                    ' The CRC is recomputed after every byte, so a complete frame ends the wait at
                    ' once instead of waiting for a timeout.
                    If a = 1 Then
                        If rx_count > 2 Then
                            If rx_data(0) = Addr Then
                                CRC_16(rx_data, rx_count - 3, crcHigh, crcLow)
                                If rx_data(rx_count - 1) = crcHigh And rx_data(rx_count - 2) = crcLow Then
                                    good_data = True
                                    Exit While
                                End If
                            End If
                        End If
                    End If


                Catch ex As TimeoutException
                    ' A timeout is the normal end of a reply when a is not 1, or when no reply
                    ' comes.
                    good_data = True
                End Try
            End While

        Catch ex As Exception

        End Try

        ' Classifies the reply again, so the same rule applies however the loop ended. Fewer than
        ' three bytes means no reply.
        If rx_count > 2 Then
            If rx_data(0) = Addr Then
                CRC_16(rx_data, rx_count - 3, crcHigh, crcLow)
                If rx_data(rx_count - 1) = crcHigh And rx_data(rx_count - 2) = crcLow Then
                    ' A set top bit in the second byte marks an error reply from the device. Its
                    ' frame is still valid, so it returns 80.
                    If (rx_data(1) And &H80) = 0 Then
                        CommStatus = 1
                    Else
                        CommStatus = 80
                    End If
                End If
            End If
        Else
            CommStatus = 0
        End If


        ' reduce the delay
        If CommStatus = 1 Then
            Timer1_Run = 1
            Timer1.Interval = 5
            Timer1.Start()
        Else
            Timer1_Run = 1
            Timer1.Interval = 50
            Timer1.Start()
        End If

        Do
        Loop While Timer1_Run = 1

        ' FailCount counts only status 0; replies with status 80 are not counted.
        If CommStatus = 0 Then FailCount += 1



        ReEntry = 0

        Return CommStatus


    End Function


    Private Sub Timer1_Elapsed(sender As Object, e As EventArgs) Handles Timer1.Elapsed
        ' Stop before the flag is cleared: the spinning thread sets Interval next, and must not
        ' do so while Stop is still running.
        Timer1.Stop()
        Timer1_Run = 0

    End Sub

    ''' <summary>
    ''' Computes the CRC-16 used by Modbus RTU: start at FFFF, XOR in each byte, then shift right
    ''' eight times, XORing with A001 whenever a 1 bit is shifted out. Bytes 0 to total inclusive
    ''' are covered.
    ''' </summary>
    Public Sub CRC_16(ByRef concatstring() As Byte, ByVal total As Integer, ByRef crcHigh As Byte, ByRef crcLow As Byte)


        Dim flag As Boolean

        Dim crc_value As UInt16 = &HFFFF
        Dim m_mod As UInt16
        Dim n As Integer
        Dim temp As Byte

        For n = 0 To total
            temp = concatstring(n)

            m_mod = &HA001
            crc_value = crc_value Xor temp

            For i As Integer = 0 To 7
                flag = (crc_value And &H1)
                crc_value \= 2
                If flag Then crc_value = crc_value Xor m_mod
            Next

        Next

        crcLow = CByte(crc_value And &HFF)
        crcHigh = CByte(crc_value \ &H100)

    End Sub

    ''' <summary>
    ''' Settings are applied only while the port is closed, so changes made after opening have no
    ''' effect until it is closed. It returns True when the port is already open, and False on any
    ''' exception, such as an empty or absent port name.
    ''' </summary>
    Public Function OpenSerialPort() As Boolean

        Try
            If SerialPort1.IsOpen = False Then

                With SerialPort1
                    .StopBits = SBIT(StopBit)
                    .PortName = CommPort
                    .BaudRate = BRATE(BaudRate)
                    .Parity = PRITY(Parity)
                End With

                SerialPort1.Open()

            End If

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Big-endian: 12h and 34h give 1234h, which is 4660.
    ''' </summary>
    Public Function Combine_byte(ByVal byte1 As Byte, ByVal byte2 As Byte) As UInt32

        Return byte1 * 256 + byte2

    End Function

    ''' <summary>
    ''' Unsigned result: bytes 00 01 00 02 give 65538.
    ''' </summary>
    Public Function Combine_4byte(ByVal byte1 As Byte, ByVal byte2 As Byte, _
                                  ByVal byte3 As Byte, ByVal byte4 As Byte) As Int64

        Return Combine_byte(byte1, byte2) * 65536 + Combine_byte(byte3, byte4)

    End Function

    ''' <summary>
    ''' Reads the eight bytes as a signed two's-complement value, most significant byte first. When
    ''' the sign bit is set, it inverts every byte, combines them, adds 1 and negates. For example,
    ''' all FFh bytes invert to 0, giving -(0 + 1) = -1.
    ''' </summary>
    Public Function Combine_8byte(ByVal byte1 As Byte, ByVal byte2 As Byte, _
                                  ByVal byte3 As Byte, ByVal byte4 As Byte, _
                                  ByVal byte5 As Byte, ByVal byte6 As Byte, _
                                  ByVal byte7 As Byte, ByVal byte8 As Byte) As Int64

        If byte1 And &H80 Then
            Return -1 * (Combine_byte(Not byte1, Not byte2) * 65536 * 65536 * 65536 + _
                        Combine_byte(Not byte3, Not byte4) * 65536 * 65536 + _
                        Combine_byte(Not byte5, Not byte6) * 65536 + _
                        Combine_byte(Not byte7, Not byte8) + 1)
        Else
            Return Combine_byte(byte1, byte2) * 65536 * 65536 * 65536 + _
                   Combine_byte(byte3, byte4) * 65536 * 65536 + _
                   Combine_byte(byte5, byte6) * 65536 + _
                   Combine_byte(byte7, byte8)
        End If

    End Function


    ''' <summary>
    ''' word1 is the high 16 bits: 1 and 2 give 65538.
    ''' </summary>
    Public Function Combine_word(ByVal word1 As UInt32, ByVal word2 As UInt32) As UInt64

        Return word1 * 65536 + word2

    End Function

    ''' <summary>
    ''' Sign-extends a 32-bit value held in an Int64, since &amp;HFFFFFFFF00000000 is -4294967296 as
    ''' a Long. For example, 4294967294 (FFFFFFFEh) becomes -2. Values without bit 31 are returned
    ''' unchanged, as an Object.
    ''' </summary>
    Public Function checkSign(ByVal value As Int64)
        Dim x As Int64
        x = value And &H80000000
        If x <> 0 Then  'Negative Value
            Return value + &HFFFFFFFF00000000
        Else        'Positive Value
            Return value

        End If
    End Function


    ''' <summary>
    ''' Joins four 16-bit words into one unsigned 64-bit value, with word1 most significant.
    ''' </summary>
    Public Function Combine_2Words(ByVal word1 As UInt32, ByVal word2 As UInt32, _
                                  ByVal word3 As UInt32, ByVal word4 As UInt32) As UInt64

        Return word1 * 65536UL * 65536UL * 65536UL + word2 * 65536 * 65536 + word3 * 65536 + word4

    End Function

    ''' <summary>
    ''' Keeps only the low 16 bits of x: 1234h gives High 12h and Low 34h, and higher bits are
    ''' dropped.
    ''' </summary>
    Public Sub Split_Int(ByVal x As Integer, ByRef High As Byte, ByRef Low As Byte)
        High = (x And &HFF00) / &H100
        Low = x And &HFF
    End Sub

    Public Sub StopAutoUpdate()
        Dim show_msg As Integer = 0
        If show_msg = 1 Then
            MsgBox("Auto Update of Status Window will be disabled")
        End If

    End Sub

    ''' <summary>
    ''' Builds the string one character per byte from the binary value Shell1 under the given
    ''' current-user key. It returns an empty string when the key is absent, or when the value is
    ''' absent or not a byte array, because the failed cast is caught.
    ''' </summary>
    Public Function read_password() As String

        Dim PathName As String
        Dim reg As RegistryKey = Nothing
        read_password = ""
        PathName = "SOFTWARE\Microsoft\.NETFramework\Security"
        Try
            reg = Registry.CurrentUser.OpenSubKey(PathName, False)
        Catch
        End Try

        If Not reg Is Nothing Then
            Try
                Dim Array_temp() As Byte

                Array_temp = reg.GetValue("Shell1", False)
                For i As Integer = 0 To Array_temp.Length - 1
                    read_password = read_password + Chr(Array_temp(i))

                Next

            Catch
            End Try
        End If

    End Function

    Public Sub AboutDialog()
        MsgBox(Version + vbCr + "Copyright " + Copyright, MsgBoxStyle.OkOnly, "About DPM Master")
    End Sub
End Module
