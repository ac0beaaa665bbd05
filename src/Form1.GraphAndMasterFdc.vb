Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toolbar buttons only forward to their menu items, so each action has a single handler.
    ''' </summary>
    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click
        OpenDataToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click
        SaveResultToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton20.Click
        CloseDataToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton21.Click
        InputDataToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click
        ResultTableToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click
        ResultGraphToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        UseOnlyNotNullToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ToolStripButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton28.Click
        FullTimeSeriesFDCToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton29.Click
        FDCYearsToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ToolStripButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton30.Click
        FDCMonthsToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton31.Click
        FDCSelectedPeriodsToolStripMenuItem.PerformClick()
    End Sub

    Private Sub LinearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinearToolStripMenuItem.Click
        ' Any error is skipped, so the cursor reset below always runs.
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        Chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        ToolStripDropDownButton1.Text = "Y Axis - Linear"

        Cursor = Cursors.Default
    End Sub

    Private Sub LogarithmicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogarithmicToolStripMenuItem.Click
        On Error Resume Next

        Cursor = Cursors.WaitCursor


        Chart1.ChartAreas(0).AxisY.IsLogarithmic = True
        ToolStripDropDownButton1.Text = "Y Axis - Logarithmic"

        Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        Chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        ToolStripDropDownButton2.Text = "X Axis - Linear"

        Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        Chart1.ChartAreas(0).AxisX.IsLogarithmic = True
        ToolStripDropDownButton2.Text = "X Axis - Logarithmic"

        Cursor = Cursors.Default
    End Sub


    Private Sub SaveGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveGraphToolStripMenuItem.Click
        On Error Resume Next

        Dim formato As String
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Filter = "Windows Bitmap Format (*.bmp)|*.bmp|Windows Metafile Format (*.emf)|*.emf|Graphics Interchange Format (*.gif)|*.gif|" + _
                                 "Joint Photographic Experts Group Fromat (*.jpeg)|*.jpeg|Portable Network Graphics Format (*.png)|*.png|Tagged Image File Format (*.tiff)|*.tiff"
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.Title = "Save Graph"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()

        formato = Path.GetExtension(SaveFileDialog1.FileName)
        ' A cancelled dialog leaves FileName empty, since it was reset above, so nothing is
        ' written.
        If SaveFileDialog1.FileName <> "" Then
            Cursor = Cursors.WaitCursor


            ' The extension is matched in lower case. Any other extension falls through and nothing
            ' is saved.
            Select Case formato.ToLower
                Case ".bmp"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Bmp)
                Case ".emf"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Emf)
                Case ".gif"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Gif)
                Case ".jpeg", ".jpg"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Jpeg)
                Case ".png"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Png)
                Case ".tiff", ".tif"
                    Chart1.SaveImage(SaveFileDialog1.FileName, ChartImageFormat.Tiff)
            End Select
            Cursor = Cursors.Default
        End If
        SaveFileDialog1.Dispose()
    End Sub


    Private Sub ToolStripButton25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click
        SaveGraphToolStripMenuItem.PerformClick()
    End Sub


    Private Sub MasterFDCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterFDCToolStripMenuItem.Click
        On Error Resume Next

        Dim ano_inicial As String
        Dim ano_final As String
        Dim data_ind, data_ind2 As Date

        Cursor = Cursors.WaitCursor

        Dim textooriginaldoform As String
        ' The title is swapped to a progress message and restored at the end.
        textooriginaldoform = Me.Text

        Me.Text = "FDC 2.1 - Calculation Processing..."

        ' Column 0 holds the date and column 1 the discharge. The first row supplies the starting
        ' year.
        data_ind = DataGridView1.Rows(0).Cells(0).Value

        ano_inicial = data_ind.Year
        Dim numero_de_anos As Integer
        Dim a As Integer
        Dim i As Integer
        Dim data_anos_completos As String
        Dim ano_base As Integer
        Dim len As Integer
        Dim ano As Integer
        Dim ano_min As Integer
        Dim vetor_anos() As String
        Dim vetor_inteiro() As Integer
        Dim valor_base As Integer
        Dim curva_tamanho As Integer
        Dim w As Integer
        Dim p1 As Decimal
        Dim h As Integer
        Dim num_de_valores_percentil As Integer
        Dim aux_valor_dim As Decimal
        Dim vetor_vazao() As Decimal
        Dim aux_vazao As Decimal
        Dim p2 As Integer
        Dim Vazao_Controle As Decimal
        Dim O As Integer
        Dim j As Integer



        numero_de_anos = 0
        data_anos_completos = ano_inicial
        ' Samples every tenth row from row 1 and counts a new year whenever the sampled date's
        ' year exceeds the last one seen. This assumes column 0 is sorted by ascending date and
        ' that every year has at least one sampled row.
        For i = 1 To DataGridView1.Rows.Count - 1 Step 10
            data_ind2 = DataGridView1.Rows(i).Cells(0).Value
            If (data_ind2.Year > data_ind.Year) Then
                data_ind = data_ind2
                numero_de_anos = numero_de_anos + 1
                ano_final = data_ind2.Year
                data_anos_completos = data_anos_completos & "&" & ano_final

            End If
        Next
        ' The years were joined with "&" above. This gives numero_de_anos + 1 entries, starting
        ' with the first row's year.
        vetor_anos = data_anos_completos.Split("&"c)
        ReDim vetor_inteiro(0 To vetor_anos.Length - 1)

        For i = 0 To vetor_anos.Length - 1
            vetor_inteiro(i) = CInt(vetor_anos(i))
        Next

        'Transformar: DataGridView2
        DataGridView2.Columns.Clear()

        DataGridView2.Columns.Add("X", "Percentil")
        ' One column per detected year. Year k lives in column k + 1 because column 0 holds the
        ' percentile.
        For i = 0 To numero_de_anos
            DataGridView2.Columns.Add("X", vetor_inteiro(i).ToString)
        Next

        ' 201 rows cover percentiles 0, 0.5, ... 100. Every later loop over 0 To 200 depends on
        ' this count.
        For i = 0 To 200
            DataGridView2.Rows.Add(i * 0.5)
        Next

        'Agora vamos iterar para os anos
        For ano_base = 0 To numero_de_anos
            DataGridView4.Rows.Clear()
            valor_base = vetor_inteiro(ano_base)

            ' Stops before the last grid row, so only filled rows whose date falls in the current
            ' year are copied.
            For a = 0 To DataGridView1.Rows.Count - 2
                data_ind = CDate(DataGridView1.Rows(a).Cells(0).Value)
                If data_ind.Year = valor_base Then
                    DataGridView4.Rows.Add(DataGridView1.Rows(a).Cells(1).Value)
                End If
            Next

            ' Sized to one entry per copied value, leaving out the last DataGridView4 row.
            ReDim vetor_vazao(0 To DataGridView4.Rows.Count - 2)

            For a = 0 To DataGridView4.Rows.Count - 2
                vetor_vazao(a) = DataGridView4.Rows(a).Cells(0).Value.ToString
            Next

            ' Ascending order: index 0 is the minimum and the last index is the maximum.
            Array.Sort(vetor_vazao)

            For a = 0 To 200

                aux_valor_dim = DataGridView2.Rows(a).Cells(0).Value
                ' Exceedance index into the ascending array, where n is the DataGridView4 row
                ' count: p2 = (100 - percentile) / 100 * (n - 2), rounded when stored as Integer.
                ' With n = 366, percentile 10 gives 0.9 * 364 = 327.6, which becomes 328, so low
                ' percentiles select the largest flows.
                p2 = ((((((aux_valor_dim - 100) * (-1)) / 100)) * (DataGridView4.Rows.Count - 2)))
                DataGridView2.Rows(a).Cells(ano_base + 1).Value = vetor_vazao(p2).ToString
            Next
            ' Array index 0 is the minimum after the ascending sort. It goes to grid row
            ' Rows.Count - 2, which is the 100 percentile row (row 200 of 0 to 200).
            DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(ano_base + 1).Value = vetor_vazao(0).ToString

            'Descobrindo o maior valor
            aux_vazao = DataGridView4.Rows(0).Cells(0).Value

            For i = 1 To DataGridView4.Rows.Count - 2
                If (DataGridView4.Rows(i).Cells(0).Value > aux_vazao) Then
                    aux_vazao = DataGridView4.Rows(i).Cells(0).Value
                End If
            Next
            ' The percentile 0 row always holds the largest flow of the year, overwriting whatever
            ' the loop above left there.
            DataGridView2.Rows(0).Cells(ano_base + 1).Value = aux_vazao

            DataGridView4.Rows.Clear()

        Next
        ' A bad date or value, or an empty grid, stops the calculation with its error, and no
        ' table.
        If Err.Number <> 0 Then
            DataGridView2.Columns.Clear()
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Me.Text = textooriginaldoform
            Exit Sub
        End If
        'Proceso de Master FDC
        With DataGridView2
            Dim vazaoacc As Decimal = 0
            Dim mediaVazao(0 To 200) As Decimal
            Dim col_inde As Integer
            Dim linha As Integer

            For l = 0 To .Rows.Count - 1
                vazaoacc = 0
                For c = 1 To .Columns.Count - 1
                    vazaoacc += .Rows(l).Cells(c).Value
                Next
                ' Mean of one percentile row across all year columns, rounded to 4 decimals. For
                ' example, 10, 12 and 14 give 12.
                mediaVazao(l) = Math.Round(vazaoacc / (.Columns.Count - 1), 4)
            Next
            ' Clearing the columns also drops every row, so the table is rebuilt with only the
            ' percentile and master columns.
            .Columns.Clear()

            .Columns.Add("X", "Percentil")
            Dim colunaPercentil As Integer = Me.DataGridView2.Columns.Count - 1
            ' Kept unsortable so that row i always holds percentile i * 0.5, which the plot loop
            ' relies on.
            Me.DataGridView2.Columns(colunaPercentil).SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add("Master FDC", "Master FDC")
            Dim colunaFDC As Integer = Me.DataGridView2.Columns.Count - 1
            Me.DataGridView2.Columns(colunaFDC).SortMode = DataGridViewColumnSortMode.NotSortable

            For i = 0 To 200
                .Rows.Add(i * 0.5)
                .Rows(i).Cells(1).Value = mediaVazao(i)
            Next
        End With


        'Plotar
        With Me.Chart1
            .Visible = True

            .Series.Clear()
            .Series.Add(Me.DataGridView2.Columns.Item(1).HeaderText)
            .Series(0).ChartType = SeriesChartType.Line
            .Series(0).ToolTip = "Percentile: #AXISLABEL #VALX" + "\n" + "Value: #VAL " + "\n" + "Series: #SERIESNAME" + "\n"
            .ChartAreas(0).AxisY.Title = "Q (discharge)"
            .ChartAreas(0).AxisX.Title = "Percentiles (%)"

            ' Decimal Nothing starts at 0 and is increased before each use. Row 0 is plotted at x
            ' = 0.5 and row 200 at x = 100.5.
            Dim valorX As Decimal = Nothing
            Dim linha As Integer

            For linha = 0 To 200
                valorX += 0.5
                ' Only positive values are plotted, so the series stays drawable when either axis
                ' is switched to a logarithmic scale.
                If Me.DataGridView2.Rows(linha).Cells(1).Value * 1 > 0 Then
                    ' The point is inserted at position linha, keeping the points in row order.
                    .Series(0).Points.InsertXY(linha, valorX, Me.DataGridView2.Rows(linha).Cells(1).Value.ToString)
                End If
            Next
        End With

        ' Shows the freshly built table once the calculation ends.
        Me.ResultTableToolStripMenuItem.PerformClick()

        Cursor = Cursors.Default
        Me.Text = textooriginaldoform

    End Sub
    Private Sub ToolStripDropDownButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click

    End Sub

    Private Sub ToolStripButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton32.Click
        On Error Resume Next

        Cursor = Cursors.WaitCursor


        Me.DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView2.AutoResizeColumns()

        Cursor = Cursors.Default

    End Sub
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        GraphSetting.Show()

    End Sub

    Private Sub ToolStripSeparator7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
