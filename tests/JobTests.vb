''' <summary>
''' Checks the main window's commands on data read from files or filled in directly. They cover
''' opening and closing data, saving the table and the graph, exiting, switching views, the
''' full-series, year, month and master FDC tables, dropping rows, logarithmic axes and column
''' auto-size. Expected numbers are worked by hand from the generated series. Each table has 201
''' rows from 0 to 100 % in steps of 0.5, with row 0 the maximum and row 200 the minimum. Each row
''' holds the ascending sorted value at index (100 − p) / 100 × (n − 1), rounded.
''' </summary>
Public Class JobTests

    <Fact>
    Sub OpenDataReadsAFileAndRefusesAMissingOne()
        Dim window = Main()
        Dim data = Path.Combine(Folder(), "river.txt")
        File.WriteAllLines(data, {"Date" & vbTab & "Q", "2001-01-01" & vbTab & "2.5", "2001-01-02" & vbTab & "3"})

        Answering(Sub() window.OpenDataToolStripMenuItem.PerformClick(), Press("Open", data))
        ' The title takes the file name without its extension.
        Assert.Equal("FDC 2.1 - river", window.Text)
        ' Three rows are the two data rows plus the grid's new row.
        Assert.Equal(3, window.DataGridView1.Rows.Count)
        Assert.Equal("3", window.DataGridView1.Rows(1).Cells(1).Value)

        ' With the check off, the dialog returns a missing path, so the window's own check must
        ' answer it.
        window.OpenFileDialog1.CheckFileExists = False
        Dim messages = Answering(Sub() window.ToolStripButton18.PerformClick(), Press("Open", data & ".gone"), Press("OK"))
        Assert.Contains("is not exist", messages.Single())
        ' The refused file leaves the earlier data in place.
        Assert.Equal(3, window.DataGridView1.Rows.Count)

        ' FileShare.None keeps the program from opening the file. The message must name it, and
        ' the grid keeps its rows.
        Using locked As New FileStream(data, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            messages = Answering(Sub() window.OpenDataToolStripMenuItem.PerformClick(), Press("Open", data), Press("OK"))
        End Using
        Assert.Contains("river.txt", messages.Single())
        Assert.Equal(3, window.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Sub CloseDataEmptiesTheGridsAndTheChart()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 20, Function(day) day.Day))
        window.FullTimeSeriesFDCToolStripMenuItem.PerformClick()
        window.ToolStripButton20.PerformClick()
        ' Only the new row remains, no result columns or series are left, and the title loses the
        ' file name.
        Assert.Equal(1, window.DataGridView1.Rows.Count)
        Assert.Equal(0, window.DataGridView2.Columns.Count)
        Assert.Equal(0, window.Chart1.Series.Count)
        Assert.Equal("FDC 2.1", window.Text)
    End Sub

    <Fact>
    Sub SaveResultWritesTheTableAsTabSeparatedText()
        Dim window = Main()
        ' Three values, 1 to 3: row 0 gives 3 and row 200 (100 %) gives 1.
        Fill(window, Daily(#1/1/2001#, 3, Function(day) day.Day))
        window.ToolStripButton28.PerformClick()
        Dim saved = Path.Combine(Folder(), "table.txt")

        Answering(Sub() window.SaveResultToolStripMenuItem.PerformClick(), Press("Save", saved))

        Dim lines = File.ReadAllLines(saved)
        ' Every field, the last included, is followed by a tab. lines(1) is row 0 and lines(201)
        ' is row 200.
        Assert.Equal("Percentil" & vbTab & "Value" & vbTab, lines(0))
        Assert.Equal("0" & vbTab & "3" & vbTab, lines(1))
        Assert.Equal("100" & vbTab & "1" & vbTab, lines(201))

        ' The folder does not exist, so the save fails, and the message must name the path.
        Dim unwritable = Path.Combine(Folder(), "missing", "table.txt")
        Dim messages = Answering(Sub() window.SaveResultToolStripMenuItem.PerformClick(), Press("Save", unwritable), Press("OK"))
        Assert.Contains(unwritable, messages.Single())
    End Sub

    <Fact>
    Sub ExitAsksAndNoKeepsTheProgram()
        Dim window = Main()
        Dim messages = Answering(Sub() window.ToolStripButton10.PerformClick(), Press("No"))
        Assert.Equal("Can you really close aplication?", messages.Single())
        ' Answering No leaves the window open.
        Assert.True(window.Visible)
    End Sub

    <Fact>
    Sub ViewsSwitchTheTabAndTheToolbarSet()
        Dim window = Main()
        ' Button 23 selects the graph tab (index 2), checks its menu item and button, and shows
        ' the graph tools while hiding the table's.
        window.ToolStripButton23.PerformClick()
        Assert.Equal(2, window.TabControl1.SelectedIndex)
        Assert.True(window.ResultGraphToolStripMenuItem.Checked And window.ToolStripButton23.Checked And Not window.ToolStripButton21.Checked)
        Assert.True(window.ToolStripDropDownButton1.Visible And window.ToolStripButton25.Visible And Not window.ToolStripButton28.Visible)

        ' Button 22 selects the table tab, whose auto-size and save buttons appear.
        window.ToolStripButton22.PerformClick()
        Assert.Equal(1, window.TabControl1.SelectedIndex)
        Assert.True(window.ToolStripButton32.Visible And window.ToolStripButton28.Visible And Not window.ToolStripButton25.Visible)

        ' Button 21 returns to the input tab and hides the table tools.
        window.ToolStripButton21.PerformClick()
        Assert.Equal(0, window.TabControl1.SelectedIndex)
        Assert.True(window.InputDataToolStripMenuItem.Checked And Not window.ResultTableToolStripMenuItem.Checked And Not window.ToolStripButton32.Visible)
    End Sub

    <Fact>
    Sub YearsGiveAColumnAndASeriesAYear()
        Dim window = Main()
        ' 2001 holds 1 to 365 and 2002 holds 1001 to 1365, so each year's column has its own
        ' range.
        Fill(window, Daily(#1/1/2001#, 730, Function(day) day.DayOfYear + If(day.Year = 2002, 1000, 0)))
        window.ToolStripButton29.PerformClick()
        Assert.Equal({"Percentil", "2001", "2002"}, window.DataGridView2.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        Assert.Equal({365.0, 1.0, 1365.0, 1001.0}, {Column(window, 1)(0), Column(window, 1)(200), Column(window, 2)(0), Column(window, 2)(200)})
        ' Row 100 holds 50 %: index 0.5 * 364, 182, the 183rd day.
        Assert.Equal(183, Column(window, 1)(100))
        Assert.Equal({"2001", "2002"}, window.Chart1.Series.Select(Function(s) s.Name))
    End Sub

    <Fact>
    Sub MonthsGiveTwelveColumnsAndSeriesNamedAfterTheMonths()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 730, Function(day) day.Month * 100 + day.Day))
        window.ToolStripButton30.PerformClick()
        ' The table has one column for the percentiles and one for each month.
        Assert.Equal(13, window.DataGridView2.Columns.Count)
        ' Both Februaries pooled: 201 to 228 twice; row 100, 50 %, is index 0.5 * 55 rounded to 28.
        Assert.Equal({228.0, 215.0, 201.0}, {Column(window, 2)(0), Column(window, 2)(100), Column(window, 2)(200)})
        ' The invariant MonthNames array has a thirteenth, empty entry, so Take(12) keeps the
        ' twelve months.
        Assert.Equal(Globalization.CultureInfo.InvariantCulture.DateTimeFormat.MonthNames.Take(12), window.Chart1.Series.Select(Function(s) s.Name))
        Assert.All(window.Chart1.Series, Sub(s) Assert.Equal(SeriesChartType.Line, s.ChartType))
    End Sub

    <Fact>
    Sub MasterFdcIsTheMeanOfTheYearColumns()
        Dim window = Main()
        ' 2001 holds 1 to 365 and 2002 holds 101 to 465. Row 0 is then (365 + 465) / 2 = 415 and
        ' row 200 is (1 + 101) / 2 = 51.
        Fill(window, Daily(#1/1/2001#, 730, Function(day) day.DayOfYear + If(day.Year = 2002, 100, 0)))
        window.MasterFDCToolStripMenuItem.PerformClick()
        Assert.Equal({"Percentil", "Master FDC"}, window.DataGridView2.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        ' Row 100, 50 %, is index 182 of each year: (183 + 283) / 2.
        Assert.Equal({415.0, 233.0, 51.0}, {Column(window, 1)(0), Column(window, 1)(100), Column(window, 1)(200)})
        Assert.Equal("Master FDC", window.Chart1.Series.Single().Name)
    End Sub

    <Fact>
    Sub ABadValueStopsACalculationWithItsReasonAndNoTable()
        Dim window = Main()
        For Each method In {window.FullTimeSeriesFDCToolStripMenuItem, window.FDCYearsToolStripMenuItem, window.MasterFDCToolStripMenuItem}
            window.CloseDataToolStripMenuItem.PerformClick()
            ' The second value is not a number. Each of the three methods must stop with a message
            ' quoting it and leave no result columns.
            Fill(window, {"2001-01-01" & vbTab & "2", "2001-01-02" & vbTab & "n/a"})
            Dim messages = Answering(Sub() method.PerformClick(), Press("OK"))
            Assert.Contains("n/a", messages.Single())
            Assert.Equal(0, window.DataGridView2.Columns.Count)
        Next
    End Sub

    <Fact>
    Sub NotNullDropsTheRowsNotAboveZeroAndCountsThem()
        Dim window = Main()
        ' The values are 2, 0, −1 and 5. The rows holding 0 and −1 are not above zero, so two are
        ' deleted.
        Fill(window, {"2001-01-01" & vbTab & "2", "2001-01-02" & vbTab & "0", "2001-01-03" & vbTab & "-1", "2001-01-04" & vbTab & "5"})
        Dim messages = Answering(Sub() window.ToolStripButton24.PerformClick(), Press("OK"))
        Assert.Equal("Deleted rows: 2", messages.Single())
        Assert.Equal({"2", "5"}, {window.DataGridView1.Rows(0).Cells(1).Value, window.DataGridView1.Rows(1).Cells(1).Value})
        ' The two kept rows plus the new row make three.
        Assert.Equal(3, window.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Sub AxesTurnLogarithmicAndBackAndSaySo()
        Dim window = Main()
        Dim area = window.Chart1.ChartAreas(0)
        window.LogarithmicToolStripMenuItem.PerformClick()
        window.ToolStripMenuItem2.PerformClick()
        Assert.True(area.AxisY.IsLogarithmic And area.AxisX.IsLogarithmic)
        ' The drop-down buttons' texts report the scale of each axis.
        Assert.Equal({"Y Axis - Logarithmic", "X Axis - Logarithmic"}, {window.ToolStripDropDownButton1.Text, window.ToolStripDropDownButton2.Text})
        window.LinearToolStripMenuItem.PerformClick()
        window.ToolStripMenuItem1.PerformClick()
        Assert.False(area.AxisY.IsLogarithmic Or area.AxisX.IsLogarithmic)
        Assert.Equal({"Y Axis - Linear", "X Axis - Linear"}, {window.ToolStripDropDownButton1.Text, window.ToolStripDropDownButton2.Text})
    End Sub

    <Fact>
    Sub SaveGraphWritesAPictureForAListedExtensionOnly()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 50, Function(day) day.Day))
        ' A table is computed and the graph tab shown before saving, so there is a graph to write.
        window.ToolStripButton28.PerformClick()
        window.ToolStripButton23.PerformClick()
        Dim folder = Ui.Folder()

        Answering(Sub() window.ToolStripButton25.PerformClick(), Press("Save", Path.Combine(folder, "graph.png")))
        ' .txt is not a listed picture extension, so no file may appear.
        Answering(Sub() window.SaveGraphToolStripMenuItem.PerformClick(), Press("Save", Path.Combine(folder, "graph.txt")))

        Using picture = Drawing.Image.FromFile(Path.Combine(folder, "graph.png"))
            Assert.Equal(Drawing.Imaging.ImageFormat.Png, picture.RawFormat)
        End Using
        Assert.False(File.Exists(Path.Combine(folder, "graph.txt")))
    End Sub

    <Fact>
    Sub AutoSizeFitsTheResultColumnsToTheirContents()
        Dim window = Main()
        Fill(window, Daily(#1/1/2001#, 10, Function(day) day.Day))
        window.ToolStripButton28.PerformClick()
        Dim text = "1234567890.1234567890"
        ' The long text needs more than 20 pixels, so the column must widen to at least the
        ' measured width. 1000 is only a loose upper bound.
        window.DataGridView2.Rows(5).Cells(1).Value = text
        window.DataGridView2.Columns(1).Width = 20
        window.ToolStripButton32.PerformClick()
        Assert.InRange(window.DataGridView2.Columns(1).Width, TextRenderer.MeasureText(text, window.DataGridView2.Font).Width, 1000)
    End Sub

End Class
