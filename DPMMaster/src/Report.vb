' Shows one of two Crystal Reports in this form's viewer, chosen when the form loads. Each report
' path builds a DataTable in memory, fills it, binds it to a ReportDocument loaded from the
' Reports folder, and gives that document to CrystalReportViewer1. The settings report copies rows
' from MeterSettingTbl, while the status report builds a single row from shared meter reading
' variables. ReportType and that source data must be set before the form is loaded.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine


Public Class Report
    ''' <summary>
    ''' Read once, when the form instance is created, so both .rpt paths are relative to the working
    ''' directory at that moment, not to the executable's folder.
    ''' </summary>
    Dim currDir As String = System.IO.Directory.GetCurrentDirectory()
    Private Sub Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any ReportType value other than MeterStatusRpt, including a wrong one, opens the
        ' settings report.
        If ReportType.Equals(MeterStatusRpt) Then
            ShowMeterStatusRpt()
        Else
            ShowMeterSettingRpt()
        End If
    End Sub
    Private Sub ShowMeterSettingRpt()
        Dim rptDoc As New ReportDocument
        ' The .rpt file is expected to have fields matching the column names added below, because
        ' the DataTable is bound by name.
        rptDoc.Load(currDir & "\Reports\MeterSetting.rpt")

        Dim rptDataSet As New DataSet
        Dim dt As New DataTable
        dt.Columns.Add("Num", GetType(Integer))
        dt.Columns.Add("Register", GetType(String))
        dt.Columns.Add("Value", GetType(String))

        ' Only the first three columns of each source row are copied, and extra columns are
        ' ignored. Item(0) must convert to Integer for the Num column, and an empty
        ' MeterSettingTbl gives a report with no detail rows.
        For Each rowRed As DataRow In MeterSettingTbl.Rows
            dt.Rows.Add(rowRed.Item(0), rowRed.Item(1), rowRed.Item(2))
        Next

        rptDataSet.Tables.Add(dt)
        ' Only this table is bound, and the DataSet wrapper serves no other role.
        rptDoc.SetDataSource(rptDataSet.Tables(0))

        CrystalReportViewer1.Visible = True
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Show()
    End Sub

    Private Sub ShowMeterStatusRpt()
        Dim rptDoc As New ReportDocument
        rptDoc.Load(currDir & "\Reports\MeterStatus.rpt")

        Dim rptDataSet As New DataSet
        Dim dt As New DataTable
        ' Every status value is stored as a String, so the report shows whatever text the shared
        ' variables hold, with no numeric formatting here.
        dt.Columns.Add("Frequency", GetType(String))
        dt.Columns.Add("TotalPF", GetType(String))
        dt.Columns.Add("RealPowerL1", GetType(String))
        dt.Columns.Add("RealPowerL2", GetType(String))
        dt.Columns.Add("RealPowerL3", GetType(String))
        dt.Columns.Add("TotalRealPower", GetType(String))
        dt.Columns.Add("ApparentPowerL1", GetType(String))
        dt.Columns.Add("ApparentPowerL2", GetType(String))
        dt.Columns.Add("ApparentPowerL3", GetType(String))
        dt.Columns.Add("TotalApparentPower", GetType(String))
        dt.Columns.Add("ReactivePowerL1", GetType(String))
        dt.Columns.Add("ReactivePowerL2", GetType(String))
        dt.Columns.Add("ReactivePowerL3", GetType(String))
        dt.Columns.Add("TotalReactivePower", GetType(String))
        dt.Columns.Add("VoltageV12", GetType(String))
        dt.Columns.Add("VoltageV23", GetType(String))
        dt.Columns.Add("VoltageV31", GetType(String))
        dt.Columns.Add("VoltageV1", GetType(String))
        dt.Columns.Add("VoltageV2", GetType(String))
        dt.Columns.Add("VoltageV3", GetType(String))
        dt.Columns.Add("VoltTHDL1", GetType(String))
        dt.Columns.Add("VoltTHDL2", GetType(String))
        dt.Columns.Add("VoltTHDL3", GetType(String))
        dt.Columns.Add("CurrL1", GetType(String))
        dt.Columns.Add("CurrL2", GetType(String))
        dt.Columns.Add("CurrL3", GetType(String))
        dt.Columns.Add("CurrLn", GetType(String))
        dt.Columns.Add("CurrTHDL1", GetType(String))
        dt.Columns.Add("CurrTHDL2", GetType(String))
        dt.Columns.Add("CurrTHDL3", GetType(String))
        dt.Columns.Add("RealEnergy", GetType(String))
        dt.Columns.Add("ApparentEnergy", GetType(String))
        dt.Columns.Add("ReactiveEnergy", GetType(String))
        dt.Columns.Add("RealPowerDemand", GetType(String))
        dt.Columns.Add("MaxRealPowerDemand", GetType(String))
        dt.Columns.Add("ApparentPowerDemand", GetType(String))
        dt.Columns.Add("ReactivePowerDemand", GetType(String))
        dt.Columns.Add("SeqCurrP", GetType(String))
        dt.Columns.Add("SeqCurrN", GetType(String))
        dt.Columns.Add("ZeroSeqCurr", GetType(String))
        dt.Columns.Add("CurrDemandA", GetType(String))
        dt.Columns.Add("CurrDemandB", GetType(String))
        dt.Columns.Add("CurrDemandC", GetType(String))
        dt.Columns.Add("RealEnergyN", GetType(String))
        dt.Columns.Add("ReactiveEnergyN", GetType(String))
        dt.Columns.Add("MeterType", GetType(String))

        ' Rows.Add fills columns by position, so these 46 values must stay in the same order as
        ' the 46 columns above. For example, inserting a column without its value would shift
        ' MeterType into the wrong field.
        dt.Rows.Add(Frequency, TotalPF, RealPowerL1, RealPowerL2, RealPowerL3, TotalRealPower, ApparentPowerL1, _
                    ApparentPowerL2, ApparentPowerL3, TotalApparentPower, ReactivePowerL1, ReactivePowerL2, _
                    ReactivePowerL3, TotalReactivePower, VoltageV12, VoltageV23, VoltageV31, VoltageV1, _
                    VoltageV2, VoltageV3, VoltTHDL1, VoltTHDL2, VoltTHDL3, CurrL1, CurrL2, CurrL3, CurrLn, CurrTHDL1, _
                    CurrTHDL2, CurrTHDL3, RealEnergy, ApparentEnergy, ReactiveEnergy, RealPowerDemand, MaxRealPowerDemand, _
                    ApparentPowerDemand, ReactivePowerDemand, SeqCurrP, SeqCurrN, ZeroSeqCurr, CurrDemandA, _
                    CurrDemandB, CurrDemandC, RealEnergyN, ReactiveEnergyN, MeterType)

        rptDataSet.Tables.Add(dt)
        rptDoc.SetDataSource(rptDataSet.Tables(0))

        CrystalReportViewer1.Visible = True
        ' The viewer keeps the ReportDocument after this method returns, so rptDoc is not disposed
        ' here.
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Show()
    End Sub
End Class
