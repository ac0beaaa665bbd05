''' <summary>
''' Opens the main window's secondary windows from its menus and toolbar and checks what each leaves
''' behind: the About box, the selected-periods calculation, the chart settings grid and the user's
''' manual. Dialogs are answered by scripts keyed on a button's text. Results are read from the main
''' window's result grid and chart.
''' </summary>
Public Class DialogTests

    <Fact>
    Sub AboutOpensAndClosesWithOk()
        Dim window = Main()
        Dim about = FDC_2_1.My.MyProject.Forms.Form2
        Dim seen As Boolean
        ' seen turns True only if the window showing OK is the default Form2 instance. Visible
        ' False afterwards shows that OK closed it.
        Answering(Sub() window.AboutAMn10ToolStripMenuItem.PerformClick(), ("OK", Sub(dialog) seen = dialog Is about))
        Assert.True(seen)
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Sub SelectedPeriodsGiveAColumnAndASeriesAPeriod()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 90, Function(day) day.DayOfYear))
        Dim periods As Action(Of Form) = Sub(dialog)
                                             Dim grid = CType(dialog, Form4).DataGridView1
                                             ' The periods are typed as text, which Form4 reads
                                             ' into Date values.
                                             grid.Rows.Add("2001-01-01", "2001-01-31")
                                             grid.Rows.Add("2001-02-10", "2001-02-20")
                                         End Sub

        Answering(Sub() window.FDCSelectedPeriodsToolStripMenuItem.PerformClick(), (">>> Run >>>", periods))

        Assert.Equal("2001-02-10 - 2001-02-20", window.DataGridView2.Columns(2).HeaderText)
        ' Both ends of a period count: January gives 31 down to 1, the second period 51 down to 41;
        ' row 3, 1.5 %, is index 0.985 * 30 rounded to 30.
        Assert.Equal({31.0, 31.0, 1.0, 51.0, 41.0}, {Column(window, 1)(0), Column(window, 1)(3), Column(window, 1)(200), Column(window, 2)(0), Column(window, 2)(200)})
        Assert.Equal(2, window.Chart1.Series.Count)
        Assert.Equal(1, window.TabControl1.SelectedIndex)
    End Sub

    <Fact>
    Sub APeriodWithoutDataGivesAnEmptyColumn()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 31, Function(day) day.Day))
        ' The one period lies in 2005, after the 31 days of data. No row falls in it, so Form4
        ' leaves column 1 empty.
        Answering(Sub() window.ToolStripButton31.PerformClick(), (">>> Run >>>", Sub(dialog) CType(dialog, Form4).DataGridView1.Rows.Add("2005-01-01", "2005-12-31")))
        Assert.All(Enumerable.Range(0, 201), Sub(row) Assert.Null(window.DataGridView2.Rows(row).Cells(1).Value))
    End Sub

    <Fact>
    Sub SettingsShowTheChartInItsGrid()
        Dim window = Main()
        window.SettingsToolStripMenuItem.PerformClick()
        Dim settings = FDC_2_1.My.MyProject.Forms.GraphSetting
        ' GraphSetting binds Form1.Chart1 itself, so the test checks for the same object, not an
        ' equal one.
        Assert.Same(window.Chart1, settings.PropertyGrid1.SelectedObject)
        settings.Button1.PerformClick()
    End Sub

    <Fact>
    Sub TheManualLiesWhereHelpLooksForIt()
        Dim window = Main()
        Assert.True(File.Exists(FDC_2_1.My.MyProject.Application.Info.DirectoryPath & "/FDC 2.1 - User's Manual.pdf"))
        ' The empty list shows that opening the manual raised no message.
        Assert.Empty(Answering(Sub() window.UsersManualToolStripMenuItem.PerformClick()))
    End Sub

End Class
