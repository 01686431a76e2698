' Runs the meter screens of the main form over a serial link: it shows live readings from GM_Regs,
' identifies the connected meter, reads its settings block into a three-column grid and writes
' single edited values back. The detected type is kept in the form caption (Me.Text). Every later
' branch keys off that text, including register count, hidden rows, grid-row mapping and paired
' writes, so btnReadSetting must run before the grid can be edited. An edit flows through
' CellValueChanged, which adjusts dependent rows and sets to_write_slave, then through
' CellUpdated, which clears the flag and sends the write frames.
Imports Janus.Windows.GridEX
Imports System.Runtime.CompilerServices
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the status text boxes from GM_Regs, which is mostly read in register pairs. Each pair
    ''' is joined by Combine_word, quantities that can be negative pass through checkSign, and
    ''' fixed-point values are scaled before formatting. Registers 4–5, 58–63 and 68–81 are not
    ''' shown.
    ''' </summary>
    Sub Status_to_Display()

        'Energy
        nebRealEnergyP.Text = Format(Combine_word(GM_Regs(0), GM_Regs(1)), "")
        nebRealEnergyN.Text = Format(Combine_word(GM_Regs(2), GM_Regs(3)), "")
        nebApparentEnergy.Text = Format(Combine_word(GM_Regs(6), GM_Regs(7)), "")
        nebReactiveEnergyP.Text = Format(Combine_word(GM_Regs(8), GM_Regs(9)), "")
        nebReactiveEnergyN.Text = Format(Combine_word(GM_Regs(10), GM_Regs(11)), "")

        scaled_valueSign = Combine_word(GM_Regs(12), GM_Regs(13))
        nebTotRealPower.Text = checkSign(scaled_valueSign).ToString

        nebTotApparentPower.Text = Format(Combine_word(GM_Regs(14), GM_Regs(15)), "")

        scaled_valueSign = Combine_word(GM_Regs(16), GM_Regs(17))
        nebTotReactivePower.Text = checkSign(scaled_valueSign).ToString

        ' Power factor and frequency are single registers, not pairs: a raw 950 shows as 0.950 and
        ' a raw 5000 shows as 50.00.
        nebTotPowerFactor.Text = Format((GM_Regs(18) * 0.001), "N3")
        nebFrequency.Text = Format((GM_Regs(19) * 0.01), "N2")
        ' Currents are pairs in thousandths, so a combined 12345 shows as 12.345. The voltages
        ' below are in tenths, so 2301 shows as 230.1.
        nebCurrent_A.Text = Format((Combine_word(GM_Regs(20), GM_Regs(21)) * 0.001), "N3")
        nebCurrent_B.Text = Format((Combine_word(GM_Regs(22), GM_Regs(23)) * 0.001), "N3")
        nebCurrent_C.Text = Format((Combine_word(GM_Regs(24), GM_Regs(25)) * 0.001), "N3")
        nebCurrent_N.Text = Format((Combine_word(GM_Regs(26), GM_Regs(27)) * 0.001), "N3")
        nebVoltageAB.Text = Format((Combine_word(GM_Regs(28), GM_Regs(29)) * 0.1), "N1")
        nebVoltageBC.Text = Format((Combine_word(GM_Regs(30), GM_Regs(31)) * 0.1), "N1")
        nebVoltageAC.Text = Format((Combine_word(GM_Regs(32), GM_Regs(33)) * 0.1), "N1")
        nebVoltageAN.Text = Format((Combine_word(GM_Regs(34), GM_Regs(35)) * 0.1), "N1")
        nebVoltageBN.Text = Format((Combine_word(GM_Regs(36), GM_Regs(37)) * 0.1), "N1")
        nebVoltageCN.Text = Format((Combine_word(GM_Regs(38), GM_Regs(39)) * 0.1), "N1")

        scaled_valueSign = Combine_word(GM_Regs(40), GM_Regs(41))
        nebRealPower_A.Text = checkSign(scaled_valueSign).ToString

        scaled_valueSign = Combine_word(GM_Regs(42), GM_Regs(43))
        nebRealPower_B.Text = checkSign(scaled_valueSign).ToString

        scaled_valueSign = Combine_word(GM_Regs(44), GM_Regs(45))
        nebRealPower_C.Text = checkSign(scaled_valueSign).ToString

        nebApparentPower_A.Text = Format(Combine_word(GM_Regs(46), GM_Regs(47)), "")
        nebApparentPower_B.Text = Format(Combine_word(GM_Regs(48), GM_Regs(49)), "")
        nebApparentPower_C.Text = Format(Combine_word(GM_Regs(50), GM_Regs(51)), "")

        scaled_valueSign = Combine_word(GM_Regs(52), GM_Regs(53))
        nebReactivePower_A.Text = checkSign(scaled_valueSign).ToString

        scaled_valueSign = Combine_word(GM_Regs(54), GM_Regs(55))
        nebReactivePower_B.Text = checkSign(scaled_valueSign).ToString

        scaled_valueSign = Combine_word(GM_Regs(56), GM_Regs(57))
        nebReactivePower_C.Text = checkSign(scaled_valueSign).ToString

        ' DPM 680 Max demand

        scaled_valueSign = Combine_word(GM_Regs(64), GM_Regs(65))
        nebRealPowerDemand.Text = checkSign(scaled_valueSign).ToString

        ' Enabled and right alignment are set explicitly each time, unlike the unsupported fields
        ' further down, which are disabled and centred.
        nebMaxRealPowerDemand.Enabled = True
        nebMaxRealPowerDemand.TextAlign = HorizontalAlignment.Right

        scaled_valueSign = Combine_word(GM_Regs(66), GM_Regs(67))
        nebMaxRealPowerDemand.Text = checkSign(scaled_valueSign).ToString

        ' THD values are single registers in tenths, so a raw 35 shows as 3.5.
        nebCurrentTHD_A.Text = Format((GM_Regs(82) * 0.1), "N1")
        nebCurrentTHD_B.Text = Format((GM_Regs(83) * 0.1), "N1")
        nebCurrentTHD_C.Text = Format((GM_Regs(84) * 0.1), "N1")
        nebVoltageTHD_A.Text = Format((GM_Regs(85) * 0.1), "N1")
        nebVoltageTHD_B.Text = Format((GM_Regs(86) * 0.1), "N1")
        nebVoltageTHD_C.Text = Format((GM_Regs(87) * 0.1), "N1")

        ' not in DPM 680
        nebReactivePowerDemand.Text = Not_Applicable
        ' Each value this meter does not supply gets the Not_Applicable text and is disabled and
        ' centred, so it reads differently from a live value.
        nebReactivePowerDemand.Enabled = False
        nebReactivePowerDemand.TextAlign = HorizontalAlignment.Center
        nebApparentPowerDemand.Text = Not_Applicable
        nebApparentPowerDemand.Enabled = False
        nebApparentPowerDemand.TextAlign = HorizontalAlignment.Center
        nebPosSeqPhaseVolt.Text = Not_Applicable
        nebPosSeqPhaseVolt.Enabled = False
        nebPosSeqPhaseVolt.TextAlign = HorizontalAlignment.Center
        nebNegSeqPhaseVolt.Text = Not_Applicable
        nebNegSeqPhaseVolt.Enabled = False
        nebNegSeqPhaseVolt.TextAlign = HorizontalAlignment.Center
        nebZeroSeqPhaseVolt.Text = Not_Applicable
        nebZeroSeqPhaseVolt.Enabled = False
        nebZeroSeqPhaseVolt.TextAlign = HorizontalAlignment.Center
        nebPosSeqCurrent.Text = Not_Applicable
        nebPosSeqCurrent.Enabled = False
        nebPosSeqCurrent.TextAlign = HorizontalAlignment.Center
        nebNegSeqCurrent.Text = Not_Applicable
        nebNegSeqCurrent.Enabled = False
        nebNegSeqCurrent.TextAlign = HorizontalAlignment.Center
        nebZeroSeqCurrent.Text = Not_Applicable
        nebZeroSeqCurrent.Enabled = False
        nebZeroSeqCurrent.TextAlign = HorizontalAlignment.Center
        nebCurrentDemandA.Text = Not_Applicable
        nebCurrentDemandA.Enabled = False
        nebCurrentDemandA.TextAlign = HorizontalAlignment.Center
        nebCurrentDemandB.Text = Not_Applicable
        nebCurrentDemandB.Enabled = False
        nebCurrentDemandB.TextAlign = HorizontalAlignment.Center
        nebCurrentDemandC.Text = Not_Applicable
        nebCurrentDemandC.Enabled = False
        nebCurrentDemandC.TextAlign = HorizontalAlignment.Center

    End Sub
    ''' <summary>
    ''' Only starts Timer4; any further action follows from its Tick.
    ''' </summary>
    Private Sub to_Write_Window_settings()
        Timer4.Enabled = True
    End Sub

    ''' <summary>
    ''' An x of 1 paints the message red as an error; any other value paints it black.
    ''' </summary>
    Private Sub Show_Status1(ByVal Text As String, ByVal x As Integer)
        If x = 1 Then StatusLabel1.ForeColor = Color.Red Else StatusLabel1.ForeColor = Color.Black
        StatusLabel1.Text = Text
    End Sub
    ''' <summary>
    ''' Same rule as Show_Status1, but for StatusLabel4, which the settings read and write paths use
    ''' for progress and error messages.
    ''' </summary>
    Private Sub Show_Status4(ByVal Text As String, ByVal x As Integer)
        If x = 1 Then StatusLabel4.ForeColor = Color.Red Else StatusLabel4.ForeColor = Color.Black
        StatusLabel4.Text = Text
    End Sub

    ''' <summary>
    ''' Manual refresh of the live readings through the same ReadStatus that Timer1 calls.
    ''' </summary>
    Private Sub BtnUpdateStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdateStatus.Click
        ReadStatus()

    End Sub

    ''' <summary>
    ''' Identifies the meter, reads its settings block and shows it in the grid. Any failure jumps
    ''' to comm_err, which reports the error and re-enables the button.
    ''' </summary>
    Private Sub btnReadSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadSetting.Click

        Dim detect_error As Integer = 0
        ' Current_Add is also the address GridEX1_CellUpdated writes to, so it must be set here
        ' before any edit is sent.
        Current_Add = RelayAddress
        Dim reg As String
        Dim model As String
        Dim detect_try, no_reg As Integer

        If Not (OpenSerialPort()) Then GoTo comm_err
        StopAutoUpdate()
        btnReadSetting.Enabled = False

        ' Up to six identification attempts; the first answered one ends the loop. The frame is:
        ' address, operation code 3, a two-byte start register (0), a two-byte count (8), and two
        ' trailing bytes left zero when passed to SendSerialData.
        For detect_try = 0 To 5 ' try 6 time to detect the meter type
            Dim cmd(7) As Byte
            cmd(0) = Current_Add
            cmd(1) = &H3  ' Data operation code
            cmd(2) = &H0   '
            cmd(3) = &H0   ' Register address
            cmd(4) = &H0   ' Register address
            cmd(5) = &H8   '
            cmd(6) = &H0   '
            cmd(7) = &H0   '

            If SendSerialData(cmd, Current_Add, 0) = 1 Then
                ' Bytes 3 to 10 of the reply form the eight-character type string compared below;
                ' bytes 11 to 16 form the model string.
                reg = Chr(rx_data(3)) 'Typ3
                reg = reg & Chr(rx_data(4))
                reg = reg & Chr(rx_data(5))
                reg = reg & Chr(rx_data(6))
                reg = reg & Chr(rx_data(7)) 'Typ3
                reg = reg & Chr(rx_data(8)) 'ver number
                reg = reg & Chr(rx_data(9))
                reg = reg & Chr(rx_data(10))
                model = Chr(rx_data(11)) 'model number data
                model = model & Chr(rx_data(12))
                model = model & Chr(rx_data(13))
                model = model & Chr(rx_data(14))
                model = model & Chr(rx_data(15))
                model = model & Chr(rx_data(16))

                ' The caption becomes the device type for the rest of the form. Both DPM380
                ' identifiers map to the same caption. An unmatched identifier gives Unknown with
                ' no_slave 0 and then takes the 15-register read path.
                If reg = DM38_Model Then
                    Me.Text = "DM38"
                    Me.Icon = New Icon(Me.GetType(), "DM38.ico")
                    no_slave = 1
                ElseIf reg = DPM380_Model Then
                    Me.Text = "DPM380"
                    Me.Icon = New Icon(Me.GetType(), "DPM380.ico")
                    no_slave = 1
                ElseIf reg = DPM380_Ila_Model Then
                    Me.Text = "DPM380"
                    Me.Icon = New Icon(Me.GetType(), "DPM380.ico")
                    no_slave = 1
                ElseIf reg = DPM680_Model Then
                    Me.Text = "DPM680"
                    Me.Icon = New Icon(Me.GetType(), "DPM680.ico")
                    no_slave = 1
                Else
                    Me.Text = "Unknown"
                    no_slave = 0
                End If
                model = "Dorlaria"
                Exit For
            End If

        Next

        If no_slave = 0 Then
            no_reg = 1
        Else
            no_reg = no_slave
        End If

        Show_Status4("Reading from Meter...", 0)

        Dim read_success As Boolean = False
        Dim retry As Integer = 0
        ' Settings start at register 100: 14 registers for DPM680 and 15 for every other type,
        ' matching the 14 and 15 rows Grid_Display builds. There are up to three attempts,
        ' stopping at the first success.
        For retry = 0 To 2

            If Me.Text = "DPM680" Then
                Dim cmd(7) As Byte
                cmd(0) = Current_Add
                cmd(1) = &H3  ' Data operation code
                cmd(2) = 0
                cmd(3) = 100  ' Register address
                cmd(4) = 0    ' Register address
                cmd(5) = 14   ' Quantity of Registers
                cmd(6) = 0
                cmd(7) = 0
                If SendSerialData(cmd, Current_Add, 1) = 1 Then
                    read_success = True
                    Comm_to_Status()
                    Exit For
                End If
            Else
                Dim cmd(7) As Byte
                cmd(0) = Current_Add
                cmd(1) = &H3  ' Data operation code
                cmd(2) = 0
                cmd(3) = 100  ' Register address
                cmd(4) = 0    ' Register address
                cmd(5) = 15   ' Quantity of Registers
                cmd(6) = 0
                cmd(7) = 0
                If SendSerialData(cmd, Current_Add, 1) = 1 Then
                    read_success = True
                    Comm_to_Status()
                    Exit For
                End If
            End If

        Next

        ' Only a successful read reaches Grid_Display here, so the grid is not rebuilt after a
        ' failed exchange.
        If read_success = False Then GoTo comm_err

        Grid_Display()

        Show_Status4("Read OK", 0)
        btnReadSetting.Enabled = True
        Exit Sub

comm_err:
        If detect_error = 1 Then
            Show_Status4("Error! Wrong target device!", 1)
        Else
            Show_Status4("Read Error", 1)
        End If

        btnReadSetting.Enabled = True

    End Sub

    ''' <summary>
    ''' Rebuilds table from scratch, columns and rows, then rebinds GridEX1. Row ele holds
    ''' Table_Description(ele) and GM_Regs(ele), so row index, Num and register offset from 100
    ''' agree until hidden rows are removed.
    ''' </summary>
    Private Sub Grid_Display()
        Dim no_hide, ele As Integer
        table.Columns.Clear()
        table.Columns.Add("Num", GetType(Integer))
        table.Columns.Add("Register", GetType(String))
        table.Columns.Add("Value", GetType(String))
        table.Clear()
        If Me.Text = "DPM680" Then
            ' no_hide is the last row index, not a count: 13 gives rows 0 to 13 (14 rows) and 14
            ' gives 15 rows.
            no_hide = 13 ' number of hide rows in DPM680
        Else
            no_hide = 14 ' number of hide rows in DPM380
        End If


        For ele = 0 To no_hide
            If (Me.Text = "DPM380" Or Me.Text = "DM38") And Table_Description(ele) = "Days" Then
                table.Rows.Add(ele, "Days [Max 9999]")
            Else
                table.Rows.Add(ele, Table_Description(ele))
            End If

            ' DPM680 shows raw values. Other types show PT Secondary 0 as noPT and the two flag
            ' rows' 1 and 0 as Yes and No. A flag value other than 1 or 0 leaves that Value cell
            ' empty.
            If Me.Text = "DPM680" Then
                table.Rows(ele).Item("Value") = GM_Regs(ele)
            ElseIf Table_Description(ele) = "PT Secondary" And GM_Regs(ele) = 0 Then ' replace PT secondary with noPT if there is no PT
                table.Rows(ele).Item("Value") = "noPT"
            ElseIf Table_Description(ele) = "System scroll" Then
                If GM_Regs(ele) = "1" Then
                    table.Rows(ele).Item("Value") = "Yes"
                ElseIf GM_Regs(ele) = "0" Then
                    table.Rows(ele).Item("Value") = "No"
                End If
            ElseIf Table_Description(ele) = "Neutral Set" Then
                If GM_Regs(ele) = "1" Then
                    table.Rows(ele).Item("Value") = "Yes"
                ElseIf GM_Regs(ele) = "0" Then
                    table.Rows(ele).Item("Value") = "No"
                End If
            Else
                table.Rows(ele).Item("Value") = GM_Regs(ele)
            End If

        Next
        ' Rows are deleted from the last listed index to the first. DataRow.Delete removes an
        ' only-added row at once, so with indices listed in ascending order, deleting forward
        ' would shift the later indices. Num keeps the original register offset for the write
        ' path.
        If Me.Text = "DPM680" Then
            For ele = hiding_DPM680.Length To 1 Step -1
                table.Rows(hiding_DPM680(ele - 1)).Delete()
            Next

        Else
            For ele = hiding.Length To 1 Step -1
                table.Rows(hiding(ele - 1)).Delete()
            Next
        End If

        GridEX1.SetDataBinding(table, "")

    End Sub

    ''' <summary>
    ''' Sends the edited value to the meter, plus a second register for interval rows. It acts only
    ''' after CellValueChanged has set to_write_slave, and clears the flag first so one change
    ''' causes one write.
    ''' </summary>
    Private Sub GridEX1_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.CellUpdated
        Dim retry, sel_coil As Integer
        Dim col, row As Integer
        Dim detect_error As Integer = 0
        Dim row_n As Integer = GridEX1.CurrentRow.RowIndex
        Dim reg_addr As Integer
        Dim bitset As Boolean = False

        If to_write_slave = 0 Then Exit Sub
        to_write_slave = 0

        If GridEX1.DataChanged.Equals(False) Then Exit Sub

        Try

            cell_col = e.Column.Index
            cell_row = GridEX1.CurrentRow.Cells("Num").Value

            ' Yes and No map to 1 and 0, and noPT maps to 0, reversing Grid_Display's text.
            ' Anything else must convert to an integer, or the Catch below cancels the edit.
            If GridEX1.CurrentRow.Cells("Value").Value = "Yes" Then
                sel_coil = 1
            ElseIf GridEX1.CurrentRow.Cells("Value").Value = "No" Then
                sel_coil = 0
            ElseIf GridEX1.CurrentRow.Cells("Value").Value = "noPT" Then
                sel_coil = 0
            Else
                sel_coil = Convert.ToInt32(GridEX1.CurrentRow.Cells("Value").Value)
            End If

            ' A 16-bit register holds at most 65535, so a larger value is rejected by cancelling
            ' the edit before any frame is sent.
            If (sel_coil > 65535) Then
                GridEX1.CurrentRow.CancelEdit()
                to_write_slave = 0
                Exit Sub
            End If

            ' Split_Int fills col and row, which go out as the two value bytes of the write frame.
            Call Split_Int(sel_coil, col, row)

            ' For these fields a second register must change too: the one behind the next grid
            ' row, set to reg_addr. That is 0 after PT Primary, 1 after a DPM380 demand interval,
            ' and 2 after a DPM680 demand interval, the same values CellValueChanged puts in the
            ' grid.
            ' Grid rows map to Table_Description past the hidden rows, as in CellValueChanged.
            If Me.Text = "DPM380" Or Me.Text = "DM38" Then
                ' Example for DPM380: grid rows 0 to 3 map to themselves and grid row 4 maps to
                ' Table_Description(9). For DPM680, grid row 8 maps to index 9.
                Select Case Table_Description(If(row_n > 3, row_n + 5, row_n))
                    Case "PT Primary"
                        reg_addr = 0
                        bitset = True
                    Case "Power Demand Interval"
                        reg_addr = 1 'Regis addres of Power Demand Interval
                        bitset = True 'Power Demand Interval true
                End Select
            ElseIf Me.Text = "DPM680" Then
                Select Case Table_Description(If(row_n > 7, row_n + 1, row_n))
                    Case "Power Demand Interval"
                        reg_addr = 2 'Regis addres of Power Demand Interval
                        bitset = True 'Power Demand Interval true
                    Case "Current Demand Interval"
                        reg_addr = 2
                        bitset = True
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show("Invalid Input Data!")
            GridEX1.CurrentRow.CancelEdit()
            to_write_slave = 0
            Exit Sub

        End Try

        If Not (OpenSerialPort()) Then GoTo comm_err

        StopAutoUpdate()

        Show_Status4("Writing to Meter...", 0)
        Dim write_success As Boolean = False
        ' Write frame: operation code 6, register 100 + Num in the third and fourth bytes, and col
        ' and row as the value. Because cmd(3) is one byte, Num must stay at or below 155.
        For retry = 0 To 2
            Dim cmd(7) As Byte
            cmd(0) = Current_Add
            cmd(1) = &H6  ' Data operation code
            cmd(2) = 0
            cmd(3) = cell_row + 100
            cmd(4) = col
            cmd(5) = row
            cmd(6) = 0
            cmd(7) = 0

            If SendSerialData(cmd, Current_Add, 1) = 1 Then
                write_success = True
                Exit For
            End If
        Next
        If write_success = False Then GoTo comm_err

        If bitset Then
            ' The paired register is whichever Num sits in the next visible grid row, so the
            ' hidden-row layout decides which register receives reg_addr.
            Dim row_num As Integer = GridEX1.GetRow(row_n + 1).Cells("Num").Value ' to the next row

            Call Split_Int(reg_addr, col, row)

            write_success = False
            For retry = 0 To 2
                Dim cmd(7) As Byte
                cmd(0) = Current_Add
                cmd(1) = &H6  ' Data operation code
                cmd(2) = 0

                cmd(3) = row_num + 100
                cmd(4) = col
                cmd(5) = row
                cmd(6) = 0
                cmd(7) = 0

                If SendSerialData(cmd, Current_Add, 1) = 1 Then
                    write_success = True
                    Exit For
                End If
            Next
            If write_success = False Then GoTo comm_err
        End If

        Show_Status4("Write OK", 0)
        btnReadSetting.Enabled = True
        Exit Sub

comm_err:
        If detect_error = 1 Then
            Show_Status4("Error! Wrong target device!", 1)
        Else
            Show_Status4("Write Error", 1)
        End If
        btnReadSetting.Enabled = True

    End Sub

    ''' <summary>
    ''' Setting e.Cancel on this event keeps a cell edit from being cancelled, so the typed value
    ''' stays in the cell.
    ''' </summary>
    Private Sub GridEX1_CancelingCellEdit(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionCancelEventArgs) Handles GridEX1.CancelingCellEdit
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Offers every divisor of parentInterval from 1 to 120 as a choice; for example, 15 gives 1,
    ''' 3, 5 and 15. A parentInterval of 0 yields all 120 values, since 0 Mod i is always 0.
    ''' </summary>
    Private Sub CalSubDemandInterval(ByVal parentInterval As Integer)
        Dim FinalList As List(Of String) = New List(Of String)
        Dim i As Integer
        For i = 1 To 120
            If parentInterval Mod i = 0 Then
                FinalList.Add(i)
            End If
        Next
        AddValueList(FinalList)
    End Sub
    ''' <summary>
    ''' Runs before CellUpdated. It resets dependent values in table, then arms to_write_slave so
    ''' CellUpdated will send the write. Grid rows map back to Table_Description past the hidden
    ''' rows: after index 3 for DPM380 and DM38, after index 7 for DPM680.
    ''' </summary>
    Private Sub GridEX1_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.CellValueChanged
        Dim row_n As Integer = GridEX1.CurrentRow.RowIndex
        If Me.Text = "DPM380" Or Me.Text = "DM38" Then

            Dim idx As Integer
            If row_n > 3 Then
                idx = row_n + 5
            Else
                idx = row_n
            End If

            Select Case Table_Description(idx)
                Case "PT Primary"
                    Dim ele As Integer
                    ' A new PT Primary sets PT Secondary to noPT. This matches the 0 that
                    ' CellUpdated writes to the next register.
                    For ele = 0 To Table_Description.Length - 1
                        If Table_Description(ele) = "PT Secondary" Then table.Rows(ele).Item("Value") = "noPT"
                    Next
                Case "Power Demand Interval"
                    Dim ele As Integer
                    For ele = 0 To Table_Description.Length - 1
                        ' A new power demand interval resets the sub interval to 1, the value
                        ' CellUpdated sends to the following register for these types.
                        If Table_Description(ele) = "Power Demand Sub Interval" Then table.Rows(ele).Item("Value") = "1"
                    Next
            End Select

        ElseIf Me.Text = "DPM680" Then
            Dim idx As Integer
            If row_n > 7 Then
                idx = row_n + 1
            Else
                idx = row_n
            End If
            Select Case Table_Description(idx)
                Case "Power Demand Interval"
                    Dim ele As Integer
                    For ele = 0 To Table_Description.Length - 1
                        ' For DPM680 both sub intervals reset to 2, matching the reg_addr 2 that
                        ' CellUpdated writes for either interval row.
                        If Table_Description(ele) = "Power Demand Sub Interval" Then table.Rows(ele).Item("Value") = "2"
                    Next
                Case "Current Demand Interval"
                    Dim ele As Integer
                    For ele = 0 To Table_Description.Length - 1
                        If Table_Description(ele) = "Current Demand Sub Interval" Then table.Rows(ele).Item("Value") = "2"
                    Next
            End Select
        End If

        ' Arms the write; CellUpdated returns at once unless this is 1.
        to_write_slave = 1
    End Sub


    ''' <summary>
    ''' Polls the live readings on each tick, but only while bypass_auto_update and ReEntry are both
    ''' 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If bypass_auto_update = 0 Then
            If ReEntry = 0 Then
                ReadStatus()
            End If

        End If
    End Sub
End Class
