Imports CrystalDecisions.CrystalReports.Engine

Public Class PrintTests

    ''' <summary>Prints from the tab shown and gives the lines of the report that shows.</summary>
    Private Shared Function Print(ByVal form As FrmMain) As String()
        ' Relative paths then resolve against the test output folder.
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim shown As String() = Nothing
        Ui.WhenShown(Of Report)(Sub(report)
                                    Dim table = CType(report.CrystalReportViewer1.ReportSource, ReportDocument).DataSource
                                    shown = Ui.FindControl(Of TextBox)(report.CrystalReportViewer1).Single().Lines
                                    ' Each data row prints one line per column plus a blank
                                    ' separator, with none after the last row. The DM38 settings
                                    ' read gives 9 rows of 3 columns, so 9 × (3 + 1) − 1 = 35
                                    ' lines.
                                    Assert.Equal(table.Rows.Count * (table.Columns.Count + 1) - 1, shown.Length)
                                    report.Close()
                                End Sub)
        form.ttbPrint.PerformClick()
        ' Clearing the default Report instance makes the next print build a new viewer instead of
        ' reusing the closed one.
        Global.DPM_Master.My.MyProject.Forms.Report = Nothing
        Return shown
    End Function

    <Fact>
    Public Sub PrintsTheMeterStatus()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   Ui.ClickItem(form, "Meter Status")
                   ' Address 3 is the DPM680 meter, which matches the MeterType line checked
                   ' below.
                   Meter.Connect(3)
                   form.BtnUpdateStatus.PerformClick()
                   Dim report = Print(form)
                   Assert.Contains("Frequency: 50", report)
                   Assert.Contains("VoltageV1: 230", report)
                   Assert.Contains("RealEnergyN: 54321", report)
                   Assert.Contains("SeqCurrP: 10.1", report)
                   Assert.Contains("MeterType: DPM680", report)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintsTheMeterSettings()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   Ui.ClickItem(form, "Meter Settings")
                   Meter.Connect(1)
                   form.btnReadSetting.PerformClick()
                   Dim report = Print(form)
                   ' The first row prints as its Num, Register and Value lines, followed by the
                   ' blank separator line.
                   Assert.Equal({"Num: 0", "Register: PT Primary", "Value: 110", ""}, report.Take(4))
                   ' The DM38 Days row carries its limit in the label, as it does in the settings
                   ' grid.
                   Assert.Contains("Register: Days [Max 9999]", report)
               End Sub)
    End Sub

    <Fact>
    Public Sub NothingToPrintBeforeARead()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   Ui.ClickItem(form, "Meter Status")
                   Ui.AnswerMessageBox()
                   form.ttbPrint.PerformClick()
                   ' Printing before any status read shows this message instead of a report.
                   Assert.Equal("There is no data to print!", Ui.Messages.Last())
               End Sub)
    End Sub

End Class
