' Handles the main form's periodic port-status refresh, the saving of the auto-update settings,
' the printing of meter reports, and the drop-down choices in the settings grid. Timer3 writes the
' port state to the status bar of whichever tab is showing. Changes to the interval control go
' through changeTimerInterval, which reshapes the step size, sets Timer1's period and then calls
' to_Write_Window_settings. Timer4 performs one registry write and switches itself off. Printing
' copies the displayed values into shared fields and opens the modal Report form after setting
' ReportType. Selecting a grid row rebuilds the Value column's combo list from that row's
' description, and the form caption selects the meter model.
Imports Janus.Windows

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On each tick, writes the port state into the label of the selected tab: StatusLabel3 for the
    ''' first tab, StatusLabel6 for the second. If neither tab is selected, no label changes, but
    ''' Show_Comm_setting still runs.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        Dim i As Integer

        If SerialPort1.IsOpen = True Then
            If UiTab1.TabPages.Item(0).Selected Then
                StatusLabel3.Text = "Port: Open"
            ElseIf UiTab1.TabPages.Item(1).Selected Then
                StatusLabel6.Text = "Port: Open"
            End If
        Else
            If UiTab1.TabPages.Item(0).Selected Then
                StatusLabel3.Text = "Port: Close"
            ElseIf UiTab1.TabPages.Item(1).Selected Then
                StatusLabel6.Text = "Port: Close"
            End If
        End If
        Show_Comm_setting()
        i = 1

        If i <> 0 Then


        Else
            BtnUpdateStatus.Enabled() = False

            ctrAutoUpdate.Enabled() = False

        End If

    End Sub

    ''' <summary>
    ''' Saves the auto-update settings and then disables itself, so each enabling of Timer4 produces
    ''' a single write.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        Write_Window_settings()
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' The checkbox state and interval value are first copied into the shared AutoUpdate and
    ''' AutoUpdateInterval fields, so the rest of the form sees the same values that are stored
    ''' under the current user's registry hive.
    ''' </summary>
    Private Sub Write_Window_settings()

        AutoUpdate = ctrAutoUpdate.Checked
        AutoUpdateInterval = ctrAutoUpdateInterval.Value

        WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "AutoUpdate", AutoUpdate)
        WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "SOFTWARE\Dorlaria\DPM_Master\", "AutoUpdateInterval", AutoUpdateInterval)

    End Sub

    ''' <summary>
    ''' Sets the number of decimal places the interval control shows. Values below 5 get one place,
    ''' so 4.9 shows as 4.9. Values of 5 and above get none, so 6 shows as 6.
    ''' </summary>
    Function DecimalPoint(ByVal value As Single) As Integer
        If value < 5 Then
            DecimalPoint = 1
        Else
            DecimalPoint = 0
        End If
    End Function


    ''' <summary>
    ''' Makes the interval step by 0.1 below 5 and by 1 above 5. new_value and step_size are ByRef,
    ''' so the caller's values are rewritten. The direction of change is recorded before any
    ''' adjustment.
    ''' </summary>
    Sub VarStep(ByVal old_value As Single, ByRef new_value As Single, ByRef step_size As Single)
        Dim increased As Integer
        If new_value > old_value Then
            increased = 1
        Else
            increased = 0
        End If
        ' When key_pressed is 0 and the old value was exactly 5, the new value is pushed across
        ' the boundary: moving down lands on 4.9 and moving up lands on 6. When key_pressed is
        ' nonzero, no adjustment is made and the flag is cleared for the next change.
        If key_pressed = 0 Then
            If old_value = 5 Then
                If new_value < 5 Then
                    new_value = 4.9
                Else : new_value = 6
                End If

            End If

        Else : key_pressed = 0
        End If

        ' At exactly 5 the step depends on direction. Rising from 4.9 to 5 gives a step of 1, so
        ' the next up-click reaches 6. Falling from 6 to 5 gives 0.1, so the next down-click
        ' reaches 4.9.
        If new_value > 5 Then
            step_size = 1
        ElseIf new_value = 5 Then
            If increased = 1 Then
                step_size = 1
            Else : step_size = 0.1
            End If

        Else : step_size = 0.1
        End If
    End Sub

    ''' <summary>
    ''' d holds the value seen on the previous call, which lets VarStep tell the direction. Value
    ''' and Increment are properties passed ByRef, so VB writes VarStep's adjusted results back into
    ''' the control. d is refreshed only after that write-back. Timer1 takes milliseconds, so a
    ''' value of 4.9 gives 4900.
    ''' </summary>
    Private Sub changeTimerInterval()
        Call VarStep(d, ctrAutoUpdateInterval.Value, ctrAutoUpdateInterval.Increment)
        ctrAutoUpdateInterval.DecimalPlaces = DecimalPoint(ctrAutoUpdateInterval.Value)
        d = ctrAutoUpdateInterval.Value
        Timer1.Interval = ctrAutoUpdateInterval.Value * 1000
        Call to_Write_Window_settings()
    End Sub

    ''' <summary>
    ''' Leaving the control runs the same logic as a value change, so a typed value is also stepped,
    ''' formatted and applied to Timer1.
    ''' </summary>
    Private Sub ctrAutoUpdateInterval_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrAutoUpdateInterval.Leave
        Call changeTimerInterval()
    End Sub

    Private Sub ctrAutoUpdateInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrAutoUpdateInterval.ValueChanged
        Call changeTimerInterval()
    End Sub

    ''' <summary>
    ''' The serial port is closed before the settings dialog opens modally. Show_Comm_setting runs
    ''' only after the dialog returns, so the status bar shows whatever the dialog changed.
    ''' </summary>
    Private Sub StatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLabel2.Click

        SerialPort1.Close()
        Frm_comm_setting.ShowDialog()
        Show_Comm_setting()

    End Sub

    ''' <summary>
    ''' Same close, modal dialog and refresh sequence as StatusLabel2_Click, started from the other
    ''' status label.
    ''' </summary>
    Private Sub StatusLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLabel5.Click
        SerialPort1.Close()
        Frm_comm_setting.ShowDialog()
        Show_Comm_setting()
    End Sub

    ''' <summary>
    ''' Copies the text currently shown in each reading box into the shared report fields, and uses
    ''' the form caption as the meter type. Report opens modally only after every field has been
    ''' set.
    ''' </summary>
    Private Sub ShowMeterStatusReport()

        Frequency = nebFrequency.Text
        TotalPF = nebTotPowerFactor.Text
        RealPowerL1 = nebRealPower_A.Text
        RealPowerL2 = nebRealPower_B.Text
        RealPowerL3 = nebRealPower_C.Text
        TotalRealPower = nebTotRealPower.Text
        ApparentPowerL1 = nebApparentPower_A.Text
        ApparentPowerL2 = nebApparentPower_B.Text
        ApparentPowerL3 = nebApparentPower_C.Text
        TotalApparentPower = nebTotApparentPower.Text
        ReactivePowerL1 = nebReactivePower_A.Text
        ReactivePowerL2 = nebReactivePower_B.Text
        ReactivePowerL3 = nebReactivePower_C.Text
        TotalReactivePower = nebTotReactivePower.Text
        VoltageV12 = nebVoltageAB.Text
        VoltageV23 = nebVoltageBC.Text
        VoltageV31 = nebVoltageAC.Text
        VoltageV1 = nebVoltageAN.Text
        VoltageV2 = nebVoltageBN.Text
        VoltageV3 = nebVoltageCN.Text
        VoltTHDL1 = nebVoltageTHD_A.Text
        VoltTHDL2 = nebVoltageTHD_B.Text
        VoltTHDL3 = nebVoltageTHD_C.Text
        CurrL1 = nebCurrent_A.Text
        CurrL2 = nebCurrent_B.Text
        CurrL3 = nebCurrent_C.Text
        CurrLn = nebCurrent_N.Text
        CurrTHDL1 = nebCurrentTHD_A.Text
        CurrTHDL2 = nebCurrentTHD_B.Text
        CurrTHDL3 = nebCurrentTHD_C.Text
        RealEnergy = nebRealEnergyP.Text.ToString
        ApparentEnergy = nebApparentEnergy.Text
        ReactiveEnergy = nebReactiveEnergyP.Text
        RealPowerDemand = nebRealPowerDemand.Text
        MaxRealPowerDemand = nebMaxRealPowerDemand.Text
        ApparentPowerDemand = nebApparentPowerDemand.Text
        ReactivePowerDemand = nebReactivePowerDemand.Text
        SeqCurrP = nebPosSeqCurrent.Text
        SeqCurrN = nebNegSeqCurrent.Text
        ZeroSeqCurr = nebZeroSeqCurrent.Text
        CurrDemandA = nebCurrentDemandA.Text
        CurrDemandB = nebCurrentDemandB.Text
        CurrDemandC = nebCurrentDemandC.Text
        RealEnergyN = nebRealEnergyN.Text
        ReactiveEnergyN = nebReactiveEnergyN.Text
        MeterType = Me.Text
        Report.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the report without setting anything itself; ttbPrint_Click sets ReportType and
    ''' MeterSettingTbl before calling it.
    ''' </summary>
    Private Sub ShowMeterSettingReport()
        Report.ShowDialog()

    End Sub

    ''' <summary>
    ''' The form caption serves as the meter model, and any caption other than the three known
    ''' models is treated as having no data. The selected tab, which must also be visible, chooses
    ''' the report. If neither the first nor the second tab qualifies, nothing happens.
    ''' </summary>
    Private Sub ttbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ttbPrint.Click

        If Me.Text <> "DPM380" And Me.Text <> "DM38" And Me.Text <> "DPM680" Then
            MessageBox.Show("There is no data to print!", "Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf UiTab1.TabPages.Item(0).Selected And UiTab1.TabPages.Item(0).TabVisible Then
            ReportType = MeterStatusRpt
            Call ShowMeterStatusReport()
        ElseIf UiTab1.TabPages.Item(1).Selected And UiTab1.TabPages.Item(1).TabVisible Then
            ReportType = MeterSettingRpt
            MeterSettingTbl = table   ' Copy content of table
            Call ShowMeterSettingReport()

        End If


    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        AboutBox.ShowDialog()

    End Sub


    ''' <summary>
    ''' Each string becomes one combo item whose display text and stored value are the same string.
    ''' Items are appended, so the caller must clear the list first, as GridEX1_SelectionChanged
    ''' does.
    ''' </summary>
    Private Sub AddValueList(ByVal list As List(Of String))
        For Each v In list
            Dim vl As New GridEX.GridEXValueListItem
            vl.Text = v
            vl.Value = v
            GridEX1.RootTable.Columns("Value").ValueList.Add(vl)
        Next
    End Sub

    ''' <summary>
    ''' Produces 60, 120, … 1800, which is 30 entries. The body adds 59 to i and Next adds 1, so
    ''' each pass advances by 60. After 1800 is added, i becomes 1859 and then 1860, which ends the
    ''' loop.
    ''' </summary>
    Public Function populatePowerDemandList_DPM680(ByVal powerDemandValue) As List(Of String)
        Dim list As List(Of String) = New List(Of String)()
        For i As Integer = 60 To 1800
            list.Add(i)
            i = i + 59
        Next
        Return list
    End Function

    ''' <summary>
    ''' Lists each divisor from 2 to 120 that splits the given interval into parts of at least 15.
    ''' For 60, the divisors 2, 3 and 4 qualify (60/4 = 15), but 5 does not (60/5 = 12). The
    ''' argument is untyped, so Mod and / are late-bound on whatever the grid cell holds.
    ''' </summary>
    Public Function populatePowerDemandSubList_DPM680(ByVal powerDemandValue) As List(Of String)
        Dim list As List(Of String) = New List(Of String)()
        For i As Integer = 2 To 120 Step 1
            If powerDemandValue Mod i = 0 And powerDemandValue / i >= 15 Then
                list.Add(i)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Same rule as the DPM680 version but starting at 1, so 1 is included whenever the value is at
    ''' least 15. For 60, the list is 1, 2, 3, 4.
    ''' </summary>
    Public Function populatePowerDemandSubList(ByVal powerDemandValue) As List(Of String)
        Dim list As List(Of String) = New List(Of String)()
        For i As Integer = 1 To 120 Step 1
            If powerDemandValue Mod i = 0 And powerDemandValue / i >= 15 Then
                list.Add(i)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Each selection change resets the Value column to a combo with an empty list and then refills
    ''' it for the selected setting, based on the form caption and the row's description.
    ''' </summary>
    Private Sub GridEX1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged

        GridEX1.RootTable.Columns("Value").EditType = Janus.Windows.GridEX.EditType.Combo
        GridEX1.RootTable.Columns("Value").HasValueList = True
        GridEX1.RootTable.Columns("Value").ValueList.Clear()

        Dim list As List(Of String) = New List(Of String)()
        Dim index As Integer

        If Text = "DPM380" Or Text = "DM38" Then
            If Not GridEX1.CurrentRow Is Nothing Then
                index = GridEX1.CurrentRow.RowIndex
                ' Grid rows map to Table_Description with a gap. Rows 0 to 3 map directly, and
                ' later rows skip five entries, so row 4 reads description 9.
                If index > 3 Then
                    index = index + 5
                End If
                Dim description As String = Table_Description(index)
                If description = "PT Primary" Then
                    list = New List(Of String) From {"100", "105", "110", "115", "120", "125", "130", "135", "140", "145", "150", "155", "160", "165", "170", "175", "180", "185", "190", "195", "200", "300", "400", "500", "600", "700", "800", "900", "1000", "2000", "3000", "4000", "5000", "6000", "7000", "8000", "9000", "10000", "11000", "12000", "13000", "14000", "15000", "16000", "17000", "18000", "19000", "20000", "21000", "22000", "23000", "24000", "25000", "26000", "27000", "28000", "29000", "30000", "31000", "32000", "33000"}
                ElseIf description = "PT Secondary" Then
                    list = New List(Of String) From {"100", "105", "110", "115", "120", "noPT"}
                ElseIf description = "CT Ratio Primary" Then
                    list = New List(Of String) From {"5", "10", "20", "30", "40", "50", "60", "70", "80", "90", "100", "110", "120", "130", "140", "150", "160", "170", "180", "190", "200", "210", "220", "230", "240", "250", "260", "270", "280", "290", "300", "310", "320", "330", "340", "350", "360", "370", "380", "390", "400", "410", "420", "430", "440", "450", "460", "470", "480", "490", "500", "510", "520", "530", "540", "550", "560", "570", "580", "590", "600", "610", "620", "630", "640", "650", "660", "670", "680", "690", "700", "710", "720", "730", "740", "750", "760", "770", "780", "790", "800", "810", "820", "830", "840", "850", "860", "870", "880", "890", "900", "910", "920", "930", "940", "950", "960", "970", "980", "990", "1000", "1050", "1100", "1150", "1200", "1250", "1300", "1350", "1400", "1450", "1500", "1550", "1600", "1650", "1700", "1750", "1800", "1850", "1900", "1950", "2000", "2050", "2100", "2150", "2200", "2250", "2300", "2350", "2400", "2450", "2500", "2550", "2600", "2650", "2700", "2750", "2800", "2850", "2900", "2950", "3000", "3050", "3100", "3150", "3200", "3250", "3300", "3350", "3400", "3450", "3500", "3550", "3600", "3650", "3700", "3750", "3800", "3850", "3900", "3950", "4000", "4050", "4100", "4150", "4200", "4250", "4300", "4350", "4400", "4450", "4500", "4550", "4600", "4650", "4700", "4750", "4800", "4850", "4900", "4950", "5000", "5050", "5100", "5150", "5200", "5250", "5300", "5350", "5400", "5450", "5500", "5550", "5600", "5650", "5700", "5750", "5800", "5850", "5900", "5950", "6000", "6050", "6100", "6150", "6200", "6250", "6300", "6350", "6400", "6450", "6500", "6550", "6600", "6650", "6700", "6750", "6800", "6850", "6900", "6950", "7000", "7050", "7100", "7150", "7200", "7250", "7300", "7350", "7400", "7450", "7500", "7550", "7600", "7650", "7700", "7750", "7800", "7850", "7900", "7950", "8000"}
                ElseIf description = "System scroll" Then
                    list = New List(Of String) From {"No", "Yes"}
                ElseIf description = "Neutral Set" Then
                    list = New List(Of String) From {"No", "Yes"}

                Else
                    ' Any other DPM380/DM38 setting becomes non-editable with no list, so only the
                    ' five named settings offer a drop-down.
                    GridEX1.RootTable.Columns("Value").ValueList.Clear()
                    GridEX1.RootTable.Columns("Value").EditType = Janus.Windows.GridEX.EditType.NoEdit
                    GridEX1.RootTable.Columns("Value").HasValueList = False
                End If
            End If
        ElseIf Text = "DPM680" Then
            ' DPM680 has dependency in the value list options

            If Not GridEX1.CurrentRow Is Nothing Then
                index = GridEX1.CurrentRow.RowIndex
                ' Only one entry is skipped here: rows up to 7 map directly, and row 8 reads
                ' description 9. Rows that match none of the four descriptions below keep the
                ' combo edit type with an empty list.
                If index > 7 Then
                    index = index + 1
                End If
                Dim description As String = Table_Description(index)

                ' Interval rows get the fixed 60 to 1800 list. Sub-interval rows get divisors of
                ' the Value cell in grid row index - 1, using the adjusted index, so their choices
                ' follow the value set in that row.
                If (description = "Power Demand Interval") Then
                    list = populatePowerDemandList_DPM680(GridEX1.GetRow(index - 1).Cells("Value").Value)
                ElseIf (description = "Power Demand Sub Interval") Then
                    list = populatePowerDemandSubList_DPM680(GridEX1.GetRow(index - 1).Cells("Value").Value)
                ElseIf (description = "Current Demand Interval") Then
                    list = populatePowerDemandList_DPM680(GridEX1.GetRow(index - 1).Cells("Value").Value)
                ElseIf (description = "Current Demand Sub Interval") Then
                    list = populatePowerDemandSubList_DPM680(GridEX1.GetRow(index - 1).Cells("Value").Value)
                End If
            End If
        End If

        ' When no description matched or no row was selected, the list is empty and nothing is
        ' added, so the column's list stays cleared.
        If list.Count > 0 Then
            AddValueList(list)
        End If
    End Sub

End Class
