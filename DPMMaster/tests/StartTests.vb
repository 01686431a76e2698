Imports Janus.Windows.ExplorerBar

Public Class StartTests

    <Fact>
    Public Sub ExplorerBarItemsShowTheirTab()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   Dim bar = Ui.FindControl(Of ExplorerBar)(form).Single()
                   ' Buttons found anywhere under the bar are keyed by caption, so a duplicate
                   ' caption would make ToDictionary throw and fail the test.
                   Dim items = Ui.FindControl(Of Button)(bar).ToDictionary(Function(b) b.Text)
                   Assert.Equal({"Meter Status", "Meter Settings", "Change Password"}, items.Keys.ToArray())
                   ' Before any item is clicked the tab control stays hidden.
                   Assert.False(form.UiTab1.Visible)

                   ' Each item shows the tab control, selects its own page and hides the other
                   ' page's tab, so only one page can be reached at a time.
                   items("Meter Settings").PerformClick()
                   Assert.True(form.UiTab1.Visible)
                   Assert.True(form.UiTabPage2.Selected)
                   Assert.False(form.UiTabPage1.TabVisible)

                   items("Meter Status").PerformClick()
                   Assert.True(form.UiTabPage1.Selected)
                   Assert.False(form.UiTabPage2.TabVisible)
                   ' nebFrequency, which the status tests read, is a TextBox on the first page.
                   Assert.Contains(form.nebFrequency, Ui.FindControl(Of TextBox)(form.UiTabPage1))
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Ui.Run(Sub()
                   Dim form = Ui.MainForm()
                   Dim shownText As String = Nothing
                   ' The handler is set before the menu click because the about box blocks while
                   ' it is shown; pressing OK inside the handler lets PerformClick return.
                   Ui.WhenShown(Of AboutBox)(Sub(about)
                                                 shownText = String.Join("|", about.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                                                 about.OKButton.PerformClick()
                                             End Sub)
                   form.ToolStripMenuItem2.PerformClick()
                   ' The label texts are joined in Controls order.
                   Assert.Equal("DPM Master|Ver 2.0|Copyright Dorlaria 2012", shownText)
               End Sub)
    End Sub

End Class
