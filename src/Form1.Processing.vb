' Builds flow-duration tables and charts from the dated values in DataGridView1, and also handles
' view switching, saving, clearing and closing. Each calculation sorts a set of values and fills
' DataGridView2 with 201 percentile rows from 0 to 100 in steps of 0.5. It does this for the whole
' series, for each year, or for each calendar month, then plots each result column as a line in
' Chart1. DataGridView3 and DataGridView4 serve as scratch grids. Every calculation ends by
' clicking the result-table menu item, so the table tab is shown.
Imports System
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the result table: tab 1 is selected, and toolbar buttons 21–23 mirror the three menu
    ''' check marks.
    ''' </summary>
    Private Sub ResultTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultTableToolStripMenuItem.Click
        InputDataToolStripMenuItem.Checked = False
        ResultTableToolStripMenuItem.Checked = True
        ResultGraphToolStripMenuItem.Checked = False
        TabControl1.SelectedIndex = 1
        ToolStripButton21.Checked = False
        ToolStripButton22.Checked = True
        ToolStripButton23.Checked = False
        ' Controls used only with the chart are hidden, and the table-only buttons are shown; the
        ' graph handler below does the exact opposite.
        ToolStripDropDownButton2.Visible = False
        ToolStripDropDownButton1.Visible = False
        ToolStripButton25.Visible = False
        ToolStripButton32.Visible = True
        ToolStripButton28.Visible = True
        ToolStripButton29.Visible = True
        ToolStripButton30.Visible = True
        ToolStripButton31.Visible = True
        ToolStripSeparator19.Visible = True
        ToolStripButton24.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the chart on tab 2 and swaps toolbar visibility the other way round from the table
    ''' view.
    ''' </summary>
    Private Sub ResultGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultGraphToolStripMenuItem.Click
        InputDataToolStripMenuItem.Checked = False
        ResultTableToolStripMenuItem.Checked = False
        ResultGraphToolStripMenuItem.Checked = True
        TabControl1.SelectedIndex = 2
        ToolStripButton21.Checked = False
        ToolStripButton22.Checked = False
        ToolStripButton23.Checked = True
        ToolStripDropDownButton2.Visible = True
        ToolStripDropDownButton1.Visible = True
        ToolStripButton25.Visible = True
        ToolStripButton32.Visible = False
        ToolStripButton28.Visible = False
        ToolStripButton29.Visible = False
        ToolStripButton30.Visible = False
        ToolStripButton31.Visible = False
        ToolStripSeparator19.Visible = False
        ToolStripButton24.Visible = False
    End Sub

    ''' <summary>
    ''' Writes DataGridView2 as tab-separated text: one header line, then one line per data row.
    ''' </summary>
    Private Sub SaveResultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveResultToolStripMenuItem.Click

        ' Any failing statement in this handler is skipped; only a file that cannot be written
        ' is reported.
        On Error Resume Next

        Dim ColumnsCount As Integer
        Dim RowsCount As Integer
        Dim i, k As Integer
        Dim newRow As String
        Dim writer As System.IO.StreamWriter
        Dim SaveFileDialog1 As SaveFileDialog

        Me.Cursor = Cursors.WaitCursor
        On Error Resume Next

        ' Count - 2 leaves out the trailing new-entry row, so RowsCount is the index of the last
        ' data row; ColumnsCount is the last column index.
        RowsCount = DataGridView2.Rows.Count - 2
        ColumnsCount = DataGridView2.Columns.Count - 1
        newRow = ""
        SaveFileDialog1 = New SaveFileDialog()
        ' Whichever extension is picked, the content written is the same plain tab-separated text.
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|Excel files (*.xls)|*.xls|Word files (*.doc)|*.doc|Rich Text Files (*.rtf)|*.rtf "
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.Title = "Save data"
        SaveFileDialog1.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, so nothing is written.
        If SaveFileDialog1.FileName <> "" Then
            Me.Text = "FDC 2.1 - Saving Results..."
            ' The existing file is deleted first, because AppendText would otherwise add to its
            ' old content.
            If System.IO.File.Exists(SaveFileDialog1.FileName) = True Then
                System.IO.File.Delete(SaveFileDialog1.FileName)
            End If
            writer = System.IO.File.AppendText(SaveFileDialog1.FileName)
            ' A file that cannot be written is reported, as nothing goes into it.
            If writer Is Nothing Then MsgBox(Err.Description, MsgBoxStyle.Critical)
            ' A tab follows every header, including the last one, so each line ends with a tab.
            For i = 0 To ColumnsCount
                newRow = newRow + DataGridView2.Columns(i).HeaderText & ControlChars.Tab
            Next
            writer.WriteLine(newRow)
            newRow = ""
            For k = 0 To RowsCount
                For i = 0 To ColumnsCount
                    ' A cell whose Value is Nothing concatenates as an empty string, so empty
                    ' cells still keep their tab-separated positions.
                    newRow = newRow & DataGridView2.Rows(k).Cells(i).Value & ControlChars.Tab
                Next
                writer.WriteLine(newRow)
                newRow = ""
            Next
            writer.Flush()
            writer.Close()

        End If
        Me.Text = "FDC 2.1 - " & Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Empties the input, scratch and result grids and the chart, leaving the form as it was before
    ''' any data was loaded.
    ''' </summary>
    Private Sub CloseDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseDataToolStripMenuItem.Click
        On Error Resume Next
        Me.Text = "FDC 2.1 - Clearing application..."
        Me.Cursor = Cursors.WaitCursor
        DataGridView1.Rows.Clear()
        DataGridView3.Rows.Clear()
        DataGridView4.Rows.Clear()
        ' Removing every column also removes the result rows, and the next calculation rebuilds
        ' its own columns.
        DataGridView2.Columns.Clear()
        Chart1.Series.Clear()
        Me.Cursor = Cursors.Default
        Me.Text = "FDC 2.1"
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then ends the whole program with End.
    ''' </summary>
    Private Sub CloseAMn10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAMn10ToolStripMenuItem.Click
        On Error Resume Next

        Dim fdc10 As String

        fdc10 = MsgBox("Can you really close aplication?", _
                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Nothing)
        If fdc10 = vbYes Then

            End

        End If

    End Sub

    ''' <summary>
    ''' Computes one duration curve over all values in column 1 of DataGridView1.
    ''' </summary>
    Private Sub FullTimeSeriesFDCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullTimeSeriesFDCToolStripMenuItem.Click

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        Dim i, k, n1 As Integer
        Dim Percentil As Decimal
        Dim Y As Decimal
        Dim j_poz As Integer
        Dim currentform As String = Me.Text
        Me.Text = "FDC 2.1 - Calculation Processing..."

        ' The array has one slot per data row, with the new-entry row left out; each cell's text
        ' is converted to Decimal on assignment, and a non-numeric cell records an error in Err.
        Dim values(DataGridView1.Rows.Count - 2) As Decimal
        For i = 0 To DataGridView1.Rows.Count - 2
            values(i) = DataGridView1.Rows(i).Cells(1).Value.ToString
        Next

        ' After the ascending sort, index 0 holds the smallest value and the last index holds the
        ' largest.
        Array.Sort(values)
        DataGridView2.Columns.Clear()
        DataGridView2.Columns.Add("X", "Percentil")
        DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView2.Columns.Add("X", "Value")
        DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Adds 201 rows whose first cell is the percentile n1 * 0.5, from 0 up to 100.
        n1 = 0
        Do Until n1 > 200
            DataGridView2.Rows.Add(n1 * 0.5)
            n1 = n1 + 1
        Loop

        Dim max As Decimal


        n1 = 0
        Do Until n1 > 200

            Percentil = DataGridView2.Rows(n1).Cells(0).Value
            ' Percentile p picks index (100 - p)/100 × last index, so higher percentiles give
            ' smaller values. Example: 11 values (last index 10) and p = 25 give 0.75 × 10 = 7.5,
            ' which Convert.ToInt32 rounds to even, 8.
            j_poz = Convert.ToInt32((((Percentil - 100) * (-1)) / 100) * (DataGridView1.Rows.Count - 2))

            DataGridView2.Rows(n1).Cells(1).Value = values(j_poz).ToString

            n1 = n1 + 1
        Loop

        ' Row Count - 2 is the 100% row (202 rows including the new-entry row), and it gets the
        ' minimum.
        DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(1).Value = values(0).ToString


        DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(1).Value = values(0).ToString
        ' The largest raw value is found by a linear scan and written into the 0% row.
        max = DataGridView1.Rows(0).Cells(1).Value

        For i = 1 To DataGridView1.Rows.Count - 2

            If DataGridView1.Rows(i).Cells(1).Value > max Then
                max = DataGridView1.Rows(i).Cells(1).Value
            End If

        Next i


        DataGridView2.Rows(0).Cells(1).Value = max

        ' A bad value or an empty grid stops the calculation with its error, and no table.
        If Err.Number <> 0 Then
            DataGridView2.Columns.Clear()
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Me.Text = currentform
            Exit Sub
        End If

        ' Builds a single line series from the table just filled.
        Chart1.Visible = True
        Chart1.Series.Clear()
        Chart1.Series.Add("Full Time-Series")
        Chart1.Series(0).ChartType = SeriesChartType.Line
        ' #AXISLABEL, #VALX and #VAL are chart keywords replaced in each tooltip with the point's
        ' label, X and Y.
        Chart1.Series(0).ToolTip = "Percentile: #AXISLABEL #VALX\nValue: #VAL "

        Chart1.ChartAreas(0).AxisY.Title = "Q (discharge)"
        Chart1.ChartAreas(0).AxisX.Title = "Percentiles (%)"

        ' Nothing gives Decimal zero, so the first point's X value becomes 0.5.
        Y = Nothing
        k = 0

        Do Until k > 200

            Y = Y + 0.5
            ' Multiplying by 1 forces a numeric comparison; rows whose value is zero, negative or
            ' empty get no point.
            If DataGridView2.Rows(k).Cells(1).Value * 1 > 0 Then
                ' InsertXY puts the point at index k, with X = Y and the Y value taken from the
                ' cell text.
                Chart1.Series(0).Points.InsertXY(k, Y, DataGridView2.Rows(k).Cells(1).Value.ToString)

            End If

            k = k + 1
        Loop

        ' Performing the click switches the window to the table view.
        ResultTableToolStripMenuItem.PerformClick()
        Me.Text = currentform
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Keeps only rows whose value is greater than zero, rebuilds DataGridView1 from them and
    ''' reports how many rows were dropped.
    ''' </summary>
    Private Sub UseOnlyNotNullToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseOnlyNotNullToolStripMenuItem.Click
        On Error Resume Next
        Dim i As Integer
        Dim currentform As String = Me.Text
        Me.Text = "FDC 2.1 - Calculation Processing..."

        Me.Cursor = Cursors.WaitCursor
        Dim delrow As Integer = 0
        DataGridView3.Rows.Clear()

        For i = 0 To DataGridView1.Rows.Count - 2
            ' Each kept row is copied into DataGridView3; any other row is only counted.
            If DataGridView1.Rows(i).Cells(1).Value > 0 Then

                DataGridView3.Rows.Add()
                ' Count - 2 addresses the row just added, because the new-entry row always stays
                ' last.
                DataGridView3.Rows(DataGridView3.Rows.Count - 2).Cells(0).Value = DataGridView1.Rows(i).Cells(0).Value
                DataGridView3.Rows(DataGridView3.Rows.Count - 2).Cells(1).Value = DataGridView1.Rows(i).Cells(1).Value
            Else
                delrow = delrow + 1
            End If
        Next i


        ' The input grid is cleared and refilled from the filtered copy, which keeps the original
        ' date/value order.
        DataGridView1.Rows.Clear()

        For i = 0 To DataGridView3.Rows.Count - 2
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = DataGridView3.Rows(i).Cells(0).Value
            DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(1).Value = DataGridView3.Rows(i).Cells(1).Value
        Next i
        ' Switches to the input view, so the filtered data is shown before the count message.
        InputDataToolStripMenuItem.PerformClick()
        MsgBox("Deleted rows: " & delrow, vbInformation + vbOKOnly, "FDC 2.1")

        Me.Cursor = Cursors.Default
        Me.Text = currentform

    End Sub

    ''' <summary>
    ''' Computes one duration curve per calendar year found in the dates of column 0.
    ''' </summary>
    Private Sub FDCYearsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDCYearsToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim i, k, n1, n2 As Integer
        Dim Percentil As Decimal
        Dim date1 As Date
        Dim date2 As Date
        Dim Y As Decimal
        Dim j_poz As Integer
        Dim currentform As String = Me.Text
        Me.Text = "FDC 2.1 - Calculation Processing..."

        ' The first row's year starts the year list, and later years are appended only when they
        ' exceed the last one kept.
        date1 = DataGridView1.Rows(0).Cells(0).Value

        Dim k_year As Integer
        Dim CorrectYears As String = date1.Year

        ' Every tenth row is sampled from row 1; i counts the years added after the first, so
        ' there are i + 1 years.
        For k_year = 1 To DataGridView1.Rows.Count - 1 Step 10
            date2 = DataGridView1.Rows(k_year).Cells(0).Value
            If date2.Year > date1.Year Then
                date1 = date2
                i = i + 1
                CorrectYears = CorrectYears & "&" & date2.Year
            End If
        Next
        ' The years were joined with "&" and are split back here into strings, then converted to
        ' integers.
        Dim years() As String = CorrectYears.Split("&")

        Dim yearNumbers(years.Length - 1) As Integer
        For n2 = 0 To years.Length - 1
            yearNumbers(n2) = CInt(years(n2))
        Next n2

        DataGridView2.Columns.Clear()
        DataGridView2.Columns.Add("X", "Percentil")
        DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable


        ' One result column is added per year, headed with that year, next to the percentile
        ' column.
        For n2 = 0 To i
            DataGridView2.Columns.Add("X", (yearNumbers(n2).ToString))
            DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        n1 = 0
        Do Until n1 > 200
            DataGridView2.Rows.Add(n1 * 0.5)
            n1 = n1 + 1
        Loop
        Dim k_r, yy As Integer
        Dim max As Decimal
        Dim values() As Decimal

        ' For each year, that year's values are gathered into DataGridView4, which is cleared
        ' first so years don't mix.
        For n2 = 0 To i
            DataGridView4.Rows.Clear()
            yy = yearNumbers(n2)
            For n1 = 0 To DataGridView1.Rows.Count - 2
                date1 = DataGridView1.Rows(n1).Cells(0).Value
                If date1.Year = yy Then
                    DataGridView4.Rows.Add(DataGridView1.Rows(n1).Cells(1).Value)
                End If
            Next n1

            ' ReDim sizes the array to the gathered rows, with the new-entry row left out.
            ReDim values(DataGridView4.Rows.Count - 2)
            For n1 = 0 To DataGridView4.Rows.Count - 2
                values(n1) = DataGridView4.Rows(n1).Cells(0).Value.ToString
            Next
            Array.Sort(values)

            ' Wyliczanie przedziału percentylowego

            n1 = 0

            Do Until n1 > 200
                Percentil = DataGridView2.Rows(n1).Cells(0).Value

                ' Math.Round rounds halves to even, the same as Convert.ToInt32, so this index
                ' matches the full-series mapping.
                j_poz = Math.Round((((Percentil - 100) * (-1)) / 100) * (DataGridView4.Rows.Count - 2))

                ' The 0% and 100% rows are set once more below.
                DataGridView2.Rows(n1).Cells(n2 + 1).Value = values(j_poz)


                n1 = n1 + 1
            Loop

            ' The 100% row of this year's column gets the year's minimum.
            DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(n2 + 1).Value = values(0).ToString

            ' The 0% row gets the year's maximum, taken from the unsorted scratch rows.
            max = DataGridView4.Rows(0).Cells(0).Value

            For k_r = 1 To DataGridView4.Rows.Count - 2

                If DataGridView4.Rows(k_r).Cells(0).Value > max Then
                    max = DataGridView4.Rows(k_r).Cells(0).Value
                End If

            Next k_r


            DataGridView2.Rows(0).Cells(n2 + 1).Value = max

        Next n2

        ' A bad date or value, or an empty grid, stops the calculation with its error, and no
        ' table.
        If Err.Number <> 0 Then
            DataGridView2.Columns.Clear()
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Me.Text = currentform
            Exit Sub
        End If

        Chart1.Visible = True
        Chart1.Series.Clear()

        ' Column k_r becomes series k_r - 1, named after that column's year header.
        For k_r = 1 To i + 1

            Chart1.Series.Add(DataGridView2.Columns(k_r).HeaderText)
            Chart1.Series(k_r - 1).ChartType = SeriesChartType.Line
            Chart1.Series(k_r - 1).ToolTip = "Percentile: #AXISLABEL #VALX\nValue: #VAL \nSeries: #SERIESNAME\n"

        Next k_r

        Chart1.ChartAreas(0).AxisY.Title = "Q (discharge)"
        Chart1.ChartAreas(0).AxisX.Title = "Percentiles (%)"

        Y = Nothing

        ' Each year's column is plotted in the same way as the full series, with only positive
        ' values.
        For k_r = 1 To i + 1

            k = 0

            Do Until k > 200

                Y = Y + 0.5
                If DataGridView2.Rows(k).Cells(k_r).Value * 1 > 0 Then
                    Chart1.Series(k_r - 1).Points.InsertXY(k, Y, DataGridView2.Rows(k).Cells(k_r).Value.ToString)

                End If
                k = k + 1

            Loop
            ' Y is reset, so every series starts again at X = 0.5.
            Y = Nothing

        Next k_r

        ResultTableToolStripMenuItem.PerformClick()
        Me.Cursor = Cursors.Default
        Me.Text = currentform
    End Sub

    ''' <summary>
    ''' Computes one duration curve per calendar month, pooling that month's values from all years.
    ''' </summary>
    Private Sub FDCMonthsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDCMonthsToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim k, n1, n2 As Integer
        Dim Percentil As Decimal
        Dim date1 As Date
        Dim Y As Decimal
        Dim j_poz As Integer
        Dim currentform As String = Me.Text
        Me.Text = "FDC 2.1 - Calculation Processing..."

        ' Index 0–11 covers twelve months; the result column n2 + 1 is headed with the month
        ' number.
        Dim TotalIndex As Integer = 11
        Dim MonthsSet(TotalIndex) As Integer

        DataGridView2.Columns.Clear()
        DataGridView2.Columns.Add("X", "Percentil")
        DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        For n2 = 0 To TotalIndex
            DataGridView2.Columns.Add("X", (n2 + 1))
            DataGridView2.Columns(DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        n1 = 0
        Do Until n1 > 200
            DataGridView2.Rows.Add(n1 * 0.5)
            n1 = n1 + 1
        Loop
        Dim k_r, mm As Integer
        Dim max As Decimal
        Dim values() As Decimal

        For n2 = 0 To TotalIndex
            DataGridView4.Rows.Clear()
            ' mm runs from 1 to 12 and is compared with Date.Month to select that month's rows.
            mm = n2 + 1
            For n1 = 0 To DataGridView1.Rows.Count - 2
                date1 = DataGridView1.Rows(n1).Cells(0).Value
                If date1.Month = mm Then
                    DataGridView4.Rows.Add(DataGridView1.Rows(n1).Cells(1).Value)
                End If
            Next n1

            ReDim values(DataGridView4.Rows.Count - 2)
            For n1 = 0 To DataGridView4.Rows.Count - 2
                values(n1) = DataGridView4.Rows(n1).Cells(0).Value.ToString
            Next

            Array.Sort(values)

            ' Wyliczanie przedziału percentylowego

            n1 = 0

            Do Until n1 > 200
                Percentil = DataGridView2.Rows(n1).Cells(0).Value

                ' The same percentile-to-index mapping as the full series, applied to this month's
                ' count of values.
                j_poz = Convert.ToInt32((((Percentil - 100) * (-1)) / 100) * (DataGridView4.Rows.Count - 2))

                DataGridView2.Rows(n1).Cells(n2 + 1).Value = values(j_poz).ToString


                n1 = n1 + 1
            Loop

            ' The 100% row gets the smallest value and row 0 gets the largest, as in the other
            ' curves.
            DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(n2 + 1).Value = values(0).ToString

            max = DataGridView4.Rows(0).Cells(0).Value

            For k_r = 1 To DataGridView4.Rows.Count - 2

                If DataGridView4.Rows(k_r).Cells(0).Value > max Then
                    max = DataGridView4.Rows(k_r).Cells(0).Value
                End If

            Next k_r


            DataGridView2.Rows(0).Cells(n2 + 1).Value = max

            ' The scratch grid is emptied after each month as well as before it.
            DataGridView4.Rows.Clear()

        Next n2

        Chart1.Visible = True
        Chart1.Series.Clear()
        ' The series are named by month in calendar order, so column k_r lines up with series k_r
        ' - 1 below.
        Chart1.Series.Add("January")
        Chart1.Series(0).ChartType = SeriesChartType.Line
        Chart1.Series.Add("February")
        Chart1.Series(1).ChartType = SeriesChartType.Line
        Chart1.Series.Add("March")
        Chart1.Series(2).ChartType = SeriesChartType.Line
        Chart1.Series.Add("April")
        Chart1.Series(3).ChartType = SeriesChartType.Line
        Chart1.Series.Add("May")
        Chart1.Series(4).ChartType = SeriesChartType.Line
        Chart1.Series.Add("June")
        Chart1.Series(5).ChartType = SeriesChartType.Line
        Chart1.Series.Add("July")
        Chart1.Series(6).ChartType = SeriesChartType.Line
        Chart1.Series.Add("August")
        Chart1.Series(7).ChartType = SeriesChartType.Line
        Chart1.Series.Add("September")
        Chart1.Series(8).ChartType = SeriesChartType.Line
        Chart1.Series.Add("October")
        Chart1.Series(9).ChartType = SeriesChartType.Line
        Chart1.Series.Add("November")
        Chart1.Series(11).ChartType = SeriesChartType.Line
        Chart1.Series.Add("December")
        Chart1.Series(12).ChartType = SeriesChartType.Line

        ' Every series gets the line type and a tooltip that also shows the series name.
        For k_r = 0 To Chart1.Series.Count - 1
            Chart1.Series(k_r).ChartType = SeriesChartType.Line
            Chart1.Series(k_r).ToolTip = "Percentile: #AXISLABEL #VALX\nValue: #VAL \nSeries: #SERIESNAME\n"
        Next

        Chart1.ChartAreas(0).AxisY.Title = "Q (discharge)"
        Chart1.ChartAreas(0).AxisX.Title = "Percentiles (%)"

        Y = Nothing

        ' Each month's column is plotted as its own line, with only positive values.
        For k_r = 1 To TotalIndex + 1

            k = 0

            Do Until k > 200

                Y = Y + 0.5
                If DataGridView2.Rows(k).Cells(k_r).Value * 1 > 0 Then
                    Chart1.Series(k_r - 1).Points.InsertXY(k, Y, DataGridView2.Rows(k).Cells(k_r).Value.ToString)

                End If
                k = k + 1

            Loop
            Y = Nothing

        Next k_r

        ResultTableToolStripMenuItem.PerformClick()
        Me.Cursor = Cursors.Default
        Me.Text = currentform

    End Sub

    ''' <summary>
    ''' Opens Form4 as a modal dialog.
    ''' </summary>
    Private Sub FDCSelectedPeriodsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDCSelectedPeriodsToolStripMenuItem.Click
        Form4.ShowDialog()
    End Sub

    ''' <summary>
    ''' These three items each open a modal dialog: BDP_F, BDP_Y or BDP_M.
    ''' </summary>
    Private Sub FullTimeSeriesFDCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullTimeSeriesFDCToolStripMenuItem1.Click
        BDP_F.ShowDialog()
    End Sub

    Private Sub FDCYearsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDCYearsToolStripMenuItem1.Click
        BDP_Y.ShowDialog()
    End Sub

    Private Sub FDCMonthsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FDCMonthsToolStripMenuItem1.Click
        BDP_M.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toolbar buttons forward to their menu items, so each action has a single handler.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        UsersManualToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        CloseAMn10ToolStripMenuItem.PerformClick()
    End Sub

End Class
