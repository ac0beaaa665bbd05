''' <summary>
''' Drives the three bulk forms opened from the main window's menus, which run one FDC method over a
''' list of input files and write one table per file. Two kinds of check are made. The first
''' compares each written file with the table the main window computes for the same data. The second
''' checks that a run stops at a row it cannot read or write, with a message naming the cause. One
''' test also checks that double-clicking a cell and cancelling its dialog leaves the cell as it
''' was. Every test starts from Main(), and a shared helper holds the steps of the comparison tests.
''' </summary>
Public Class BulkTests

    <Fact>
    Sub FullSeriesBulkWritesTheFullSeriesTableOfEachFile()
        Dim window = Main()
        ' The test takes the form's default instance and reads its controls, so it relies on the
        ' menu item showing this same instance.
        Dim bulk = FDC_2_1.My.MyProject.Forms.BDP_F
        ' The last two arguments are the menu item that opens the bulk form and the main window's
        ' own method item, whose table each output file must match.
        RunsEachFileAsTheMainWindowDoes(window, bulk.FolderBrowserDialog1, bulk.DataGridView5, bulk.ProgressBar1, window.FullTimeSeriesFDCToolStripMenuItem1, window.FullTimeSeriesFDCToolStripMenuItem)
    End Sub

    <Fact>
    Sub YearsBulkWritesTheYearsTableOfEachFile()
        Dim window = Main()
        Dim bulk = FDC_2_1.My.MyProject.Forms.BDP_Y
        RunsEachFileAsTheMainWindowDoes(window, bulk.FolderBrowserDialog1, bulk.DataGridView5, bulk.ProgressBar1, window.FDCYearsToolStripMenuItem1, window.FDCYearsToolStripMenuItem)
    End Sub

    <Fact>
    Sub MonthsBulkWritesTheMonthsTableOfEachFile()
        Dim window = Main()
        Dim bulk = FDC_2_1.My.MyProject.Forms.BDP_M
        RunsEachFileAsTheMainWindowDoes(window, bulk.FolderBrowserDialog1, bulk.DataGridView5, bulk.ProgressBar1, window.FDCMonthsToolStripMenuItem1, window.FDCMonthsToolStripMenuItem)
    End Sub

    ' After a good row, a missing input, a bad value (which the months form does not check), a
    ' missing output folder and an empty input cell each stop the run with a message that names
    ' the cause, in place of the completion one, and write no file for the failing row.
    <Fact>
    Sub ARunStopsAtAFileThatCannotBeReadOrWrittenAndSaysWhy()
        Dim window = Main()
        ' The trailing slash lets failing.Output & "out.txt" name the file that the failing row
        ' would have written.
        Dim folder = Ui.Folder() & "/"
        ' good.txt holds 400 daily rows from 1 January 2001. bad.txt holds a single row whose
        ' value cannot be read as a number.
        File.WriteAllLines(folder & "good.txt", {"Date" & vbTab & "Q"}.Concat(Daily(#1/1/2001#, 400, Function(day) day.Day)))
        File.WriteAllLines(folder & "bad.txt", {"Date" & vbTab & "Q", "2001-01-01" & vbTab & "n/a"})
        Dim forms = {(Menu:=window.FullTimeSeriesFDCToolStripMenuItem1, Grid:=FDC_2_1.My.MyProject.Forms.BDP_F.DataGridView5, ChecksValues:=True),
                     (Menu:=window.FDCYearsToolStripMenuItem1, Grid:=FDC_2_1.My.MyProject.Forms.BDP_Y.DataGridView5, ChecksValues:=True),
                     (Menu:=window.FDCMonthsToolStripMenuItem1, Grid:=FDC_2_1.My.MyProject.Forms.BDP_M.DataGridView5, ChecksValues:=False)}
        For Each bulk In forms
            ' The cases are a missing input file, a non-numeric value, an output folder that does
            ' not exist and an input cell left as Nothing. Cause is the text the stopping message
            ' must contain.
            For Each failing In {(Input:=folder & "gone.txt", Output:=folder, Cause:="gone.txt"), (Input:=folder & "bad.txt", Output:=folder, Cause:="n/a"), (Input:=folder & "good.txt", Output:=folder & "none/", Cause:="none"), (Input:=Nothing, Output:=folder, Cause:="path")}
                If failing.Cause = "n/a" And Not bulk.ChecksValues Then Continue For
                ' The Run dialog gets a good row followed by the failing one, Yes answers the
                ' run's question and OK closes the stopping message. That message is the last one
                ' collected, which is why messages.Last() is checked.
                Dim messages = Answering(Sub() bulk.Menu.PerformClick(),
                                         (">>> Run >>>", Sub(dialog)
                                                             bulk.Grid.Rows.Add(folder & "good.txt", folder, "first.txt")
                                                             bulk.Grid.Rows.Add(failing.Input, failing.Output, "out.txt")
                                                         End Sub), Press("Yes"), Press("OK"))
                Assert.Contains(failing.Cause, messages.Last())
                ' For the missing-folder case this path lies inside the missing folder, so it
                ' cannot exist either way.
                Assert.False(File.Exists(failing.Output & "out.txt"))
                ' Clearing the rows keeps each case to the same two rows. The good row rewrites
                ' first.txt every time.
                bulk.Grid.Rows.Clear()
            Next
        Next
    End Sub

    <Fact>
    Sub CancellingTheDialogOfADoubleClickedCellLeavesTheCell()
        Main()
        With FDC_2_1.My.MyProject.Forms
            For Each grid In {.BDP_F.DataGridView5, .BDP_Y.DataGridView5, .BDP_M.DataGridView5}
                grid.Rows.Add("/data/in.txt", "/data/out/", "out.txt")
                For Each index In {0, 1}
                    ' OnCellDoubleClick is protected, so reflection raises it as a double-click
                    ' would. Index 0 is the input cell and 1 the output-folder cell. No answer is
                    ' scripted for the dialog the cell opens.
                    Answering(Sub() grid.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(index, 0)}))
                    ' All three cells must keep their values, including the name cell that was not
                    ' clicked.
                    Assert.Equal({"/data/in.txt", "/data/out/", "out.txt"}, grid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
                Next
            Next
        End With
    End Sub

    ' Adds two input files, sets the output folder with Out Path and the output names in the grid,
    ' answers Run with No, then with Yes; No writes nothing, the progress bar counts both files,
    ' and each output file holds the table that the main window's method gives for its input.
    Private Shared Sub RunsEachFileAsTheMainWindowDoes(window As Form1, folderDialog As FolderBrowserDialog, grid As DataGridView, progress As ProgressBar, menuItem As ToolStripMenuItem, method As ToolStripMenuItem)
        Dim inputs = Folder()
        Dim outputs = Folder()
        ' The first series runs 730 days with values cycling from 1 to 37. The second runs 400
        ' days from 1 June 2003 at 1.5 times the day of the month, so the two outputs differ and
        ' the second holds fractional values.
        Dim series = {Daily(#1/1/2001#, 730, Function(day) day.DayOfYear Mod 37 + 1), Daily(#6/1/2003#, 400, Function(day) day.Day * 1.5)}
        File.WriteAllLines(Path.Combine(inputs, "a.txt"), {"Date" & vbTab & "Q"}.Concat(series(0)))
        File.WriteAllLines(Path.Combine(inputs, "b.txt"), {"Date" & vbTab & "Q"}.Concat(series(1)))
        ' The folder dialog is preset, so pressing OK after OutPat... picks the outputs folder.
        folderDialog.SelectedPath = outputs
        Dim nothingAfterNo As Boolean
        Dim counted As Integer

        ' Both files are chosen in one Open answer, as a quoted list. Output names are typed at
        ' the first Run, which is answered No. The second Run checks that nothing was written, and
        ' Yes starts the run. The progress value is read when the completion message's OK appears.
        Answering(Sub() menuItem.PerformClick(),
                  Press("Add Input Files..."), Press("Open", inputs), Press("Open", """a.txt"" ""b.txt"""), Press("OutPat..."), Press("OK"),
                  (">>> Run >>>", Sub(dialog)
                                      grid.Rows(0).Cells(2).Value = "out_a.txt"
                                      grid.Rows(1).Cells(2).Value = "out_b.txt"
                                  End Sub), Press("No"),
                  (">>> Run >>>", Sub(dialog) nothingAfterNo = Directory.GetFiles(outputs).Length = 0), Press("Yes"),
                  ("OK", Sub(dialog) counted = progress.Value))

        Assert.True(nothingAfterNo)
        Assert.Equal(2, counted)
        For Each name In {"a", "b"}
            ' Close Data empties the input grid, as JobTests checks, so Fill loads only this
            ' file's series.
            window.CloseDataToolStripMenuItem.PerformClick()
            Fill(window, series(If(name = "a", 0, 1)))
            method.PerformClick()
            Dim table = window.DataGridView2
            ' Each line ends with a tab after its last cell. A header line and 201 rows (0 to 100
            ' % in steps of 0.5) give the 202 lines compared.
            Dim expected = {String.Concat(table.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText & vbTab))}.Concat(
                Enumerable.Range(0, 201).Select(Function(row) String.Concat(table.Rows(row).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value & vbTab))))
            Assert.Equal(expected, File.ReadAllLines(Path.Combine(outputs, "out_" & name & ".txt")).Take(202))
        Next
    End Sub

End Class
