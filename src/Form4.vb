Public Class Form4

    ''' <summary>
    ''' Computes one FDC column a period of the grid (start and end dates both included) from the
    ''' data in Form1, as Form1 does a year column, then shows Form1's result table.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim k, n1, n2, k_r As Integer
        Dim Percentil As Decimal
        Dim date1, date_start, date_end As Date
        Dim Y As Decimal
        Dim j_poz As Integer
        Dim max As Decimal
        Dim values() As Decimal
        ' The grid keeps its new row last, so the periods run from 0 to Rows.Count - 2.
        Dim periods As Integer = DataGridView1.Rows.Count - 2

        With Form1
            .DataGridView2.Columns.Clear()
            .DataGridView2.Columns.Add("X", "Percentil")
            .DataGridView2.Columns(.DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
            For n2 = 0 To periods
                .DataGridView2.Columns.Add("X", DataGridView1.Rows(n2).Cells(0).Value & " - " & DataGridView1.Rows(n2).Cells(1).Value)
                .DataGridView2.Columns(.DataGridView2.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            For n1 = 0 To 200
                .DataGridView2.Rows.Add(n1 * 0.5)
            Next

            For n2 = 0 To periods
                .DataGridView4.Rows.Clear()
                date_start = DataGridView1.Rows(n2).Cells(0).Value
                date_end = DataGridView1.Rows(n2).Cells(1).Value
                For n1 = 0 To .DataGridView1.Rows.Count - 2
                    date1 = .DataGridView1.Rows(n1).Cells(0).Value
                    If date1 >= date_start And date1 <= date_end Then
                        .DataGridView4.Rows.Add(.DataGridView1.Rows(n1).Cells(1).Value)
                    End If
                Next n1
                ' A period with no data keeps an empty column.
                If .DataGridView4.Rows.Count < 2 Then Continue For

                ReDim values(.DataGridView4.Rows.Count - 2)
                For n1 = 0 To .DataGridView4.Rows.Count - 2
                    values(n1) = .DataGridView4.Rows(n1).Cells(0).Value.ToString
                Next
                Array.Sort(values)

                ' Same index rule as the year columns; row 0 gets the maximum and the 100 % row
                ' the minimum.
                For n1 = 0 To 200
                    Percentil = .DataGridView2.Rows(n1).Cells(0).Value
                    j_poz = Math.Round((((Percentil - 100) * (-1)) / 100) * (.DataGridView4.Rows.Count - 2))
                    .DataGridView2.Rows(n1).Cells(n2 + 1).Value = values(j_poz)
                Next

                .DataGridView2.Rows(.DataGridView2.Rows.Count - 2).Cells(n2 + 1).Value = values(0).ToString

                max = .DataGridView4.Rows(0).Cells(0).Value
                For k_r = 1 To .DataGridView4.Rows.Count - 2
                    If .DataGridView4.Rows(k_r).Cells(0).Value > max Then
                        max = .DataGridView4.Rows(k_r).Cells(0).Value
                    End If
                Next k_r
                .DataGridView2.Rows(0).Cells(n2 + 1).Value = max
            Next n2
            .DataGridView4.Rows.Clear()
            ' A bad date or value stops the calculation with its error, and no table.
            If Err.Number <> 0 Then
                .DataGridView2.Columns.Clear()
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            .Chart1.Visible = True
            .Chart1.Series.Clear()
            .Chart1.ChartAreas(0).AxisY.Title = "Q (discharge)"
            .Chart1.ChartAreas(0).AxisX.Title = "Percentiles (%)"

            ' Each period becomes its own series. Column k_r goes to series k_r - 1.
            For k_r = 1 To periods + 1
                .Chart1.Series.Add(.DataGridView2.Columns(k_r).HeaderText)
                .Chart1.Series(k_r - 1).ChartType = SeriesChartType.Line
                .Chart1.Series(k_r - 1).ToolTip = "Percentile: #AXISLABEL #VALX\nValue: #VAL \nSeries: #SERIESNAME\n"
                Y = Nothing
                For k = 0 To 200
                    Y = Y + 0.5
                    If .DataGridView2.Rows(k).Cells(k_r).Value * 1 > 0 Then
                        .Chart1.Series(k_r - 1).Points.InsertXY(k, Y, .DataGridView2.Rows(k).Cells(k_r).Value.ToString)
                    End If
                Next k
            Next k_r

            .ResultTableToolStripMenuItem.PerformClick()
        End With
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

End Class
