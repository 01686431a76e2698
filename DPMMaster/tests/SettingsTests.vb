''' <summary>
''' Reads and edits the Meter Settings grid against the meters that Meter serves at addresses 1 to
''' 3. It checks both the grid text and the registers read back with Meter.Read. ReadSettings opens
''' the page, points the port at one address and reads. Rows flattens each grid row to
''' Num|Register|Value, and Edit changes a Value cell and then moves to column 0 so the edit is
''' committed. Because Meter starts its process only once, register changes persist from one test to
''' the next.
''' </summary>
Public Class SettingsTests

    Private Shared Function ReadSettings(ByVal address As Integer) As FrmMain
        Dim form = Ui.MainForm()
        Ui.ClickItem(form, "Meter Settings")
        Meter.Connect(address)
        form.btnReadSetting.PerformClick()
        Return form
    End Function

    Private Shared Function Rows(ByVal form As FrmMain) As String()
        Dim view = Ui.FindControl(Of DataGridView)(form.GridEX1).Single()
        Return view.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToArray()
    End Function

    ''' <summary>Picks or types value in the Value cell of a grid row, then leaves the cell.</summary>
    Private Shared Function Edit(ByVal form As FrmMain, ByVal row As Integer, ByVal value As String) As Boolean
        Dim view = Ui.FindControl(Of DataGridView)(form.GridEX1).Single()
        view.CurrentCell = view(2, row)
        Dim editor = Ui.FindControl(Of ComboBox)(form.GridEX1).Single()
        ' A hidden editor means the cell cannot be edited, and the caller gets False instead of a
        ' typed value.
        If Not editor.Visible Then Return False
        editor.Text = value
        view.CurrentCell = view(0, row)
        Return True
    End Function

    <Fact>
    Public Sub ReadsTheSettingRowsOfEachModel()
        Ui.Run(Sub()
                   Dim form = ReadSettings(1)
                   Assert.Equal("Read OK", form.StatusLabel4.Text)
                   ' Nums 4 to 8 and 14 are missing, matching FrmMain's hiding array.
                   Assert.Equal({"0|PT Primary|110", "1|PT Secondary|noPT", "2|CT Ratio Primary|100", "3|CT Ratio Secondary|5",
                                 "9|System scroll|Yes", "10|Neutral Set|No", "11|Minutes|30", "12|Hours|12", "13|Days [Max 9999]|100"}, Rows(form))

                   form = ReadSettings(3)
                   Assert.Equal("DPM680", form.Text)
                   ' The DPM680 instead drops Nums 8, 9, 10 and 14, and its Days label has no
                   ' limit.
                   Assert.Equal({"0|PT Primary|110", "1|PT Secondary|110", "2|CT Ratio Primary|100", "3|CT Ratio Secondary|5",
                                 "4|Power Demand Interval|900", "5|Power Demand Sub Interval|2", "6|Current Demand Interval|900",
                                 "7|Current Demand Sub Interval|3", "11|Minutes|30", "12|Hours|12", "13|Days|100"}, Rows(form))

                   form = ReadSettings(9)
                   ' No meter answers at address 9, so the read fails.
                   Assert.Equal("Read Error", form.StatusLabel4.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEditedValueIsWrittenToTheMeter()
        Ui.Run(Sub()
                   Dim form = ReadSettings(2)
                   Dim picked = form.GridEX1.RootTable.Columns("Value").ValueList
                   Assert.True(Edit(form, 0, "120"))
                   Assert.Equal("Write OK", form.StatusLabel4.Text)
                   ' The register is 100 + Num, so PT Primary is register 100. Register 101 still
                   ' reads 0, which the grid shows as noPT.
                   Assert.Equal({120, 0}, Meter.Read(2, 100, 2))
                   Assert.Equal("noPT", Rows(form)(1).Split("|"c)(2))

                   ' System scroll is grid row 4: only its own register is written, Neutral Set stays.
                   Assert.True(Edit(form, 4, "No"))
                   ' Grid row 4 is Num 9, so register 109 becomes 0 while register 110 (Neutral
                   ' Set) stays 0.
                   Assert.Equal({0, 0}, Meter.Read(2, 109, 2))
                   Assert.True(Edit(form, 4, "Yes"))
                   Assert.Equal({1, 0}, Meter.Read(2, 109, 2))

                   ' Grid row 6 (Num 11, Minutes) shows no editor, so it cannot be changed here.
                   Assert.False(Edit(form, 6, "45"))

                   Ui.AnswerMessageBox()
                   Assert.True(Edit(form, 2, "abc"))
                   Assert.Equal("Invalid Input Data!", Ui.Messages.Last())
                   Assert.True(Edit(form, 2, "70000"))
                   ' 70000 exceeds 65535, the largest 16-bit register value, so register 102 keeps
                   ' 100 and the grid reverts.
                   Assert.Equal({100}, Meter.Read(2, 102, 1))
                   Assert.Equal("2|CT Ratio Primary|100", Rows(form)(2))

                   form = ReadSettings(3)
                   Assert.True(Edit(form, 4, "600"))
                   Assert.Equal({600, 2}, Meter.Read(3, 104, 2))
                   ' Restores 900 so that later reads of address 3 see the value the first test
                   ' expects.
                   Assert.True(Edit(form, 4, "900"))
               End Sub)
    End Sub

End Class
