''' <summary>
''' Builds a batch of tab-separated text inputs in DataGridView5, one row per file holding its path,
''' output folder and output name, and then processes the rows in order. The double-click handler
''' and the Button1 picker fill those three cells, deriving a default folder and an "Out_" name from
''' each input, while Button3 and Button4 overwrite the folder or name on every row. Button2 reads
''' each file's second column into Form1.DataGridView1 and sorts the values. It fills
''' Form1.DataGridView2 with rows from 0 to 100 in steps of 0.5, each paired with a sorted value,
''' and writes that table to folder plus name. Rows.Count - 2 is taken as the last data row, because
''' the grid's final row is its empty new row.
''' </summary>
Public Class BDP_F

    Private Sub DataGridView5_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick

        On Error Resume Next

        Dim iRow, iCol As Integer
        iRow = e.RowIndex
        iCol = e.ColumnIndex

        ' Column 0 picks a single input file and derives the other two cells from it, column 1
        ' picks only the output folder, and other columns change nothing.
        If iCol = 0 Then
            OpenFileDialog1.Title = "FDC"
            OpenFileDialog1.Multiselect = False
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            DataGridView5.Rows(iRow).Cells(0).Value = OpenFileDialog1.FileName

            Dim str, strc As String
            Dim array() As String
            array = Split(OpenFileDialog1.FileName, "\")
            DataGridView5.Rows(iRow).Cells(2).Value = "Out_" & array(UBound(array))

            strc = OpenFileDialog1.FileName
            str = DataGridView5.Rows(iRow).Cells(2).Value
            ' The name cell is the file name plus four characters, so this cut leaves the folder
            ' with its trailing backslash: for C:\data\a.txt (13) and Out_a.txt (9), 13 - 9 + 4 =
            ' 8 gives C:\data\.
            DataGridView5.Rows(iRow).Cells(1).Value = strc.Substring(0, strc.Length - str.Length + 4)

        ElseIf iCol = 1 Then

            ' The browser opens at the row's current folder when one is already set.
            If Not DataGridView5.Rows(iRow).Cells(1).Value = "" Then
                FolderBrowserDialog1.SelectedPath = DataGridView5.Rows(iRow).Cells(1).Value
            End If

            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim Path = FolderBrowserDialog1.SelectedPath
            ' The backslash is kept so the folder can be joined directly to the output name when
            ' saving.
            DataGridView5.Rows(iRow).Cells(1).Value = Path & "\"

        End If
        DataGridView5.SelectAll()
        DataGridView5.Select()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next

        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog1.Title = "FDC 2.1"
        OpenFileDialog1.Multiselect = True
        ' The name is cleared first so that a cancelled dialog leaves it empty and no rows are
        ' added.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        If Not OpenFileDialog1.FileName = "" Then
            'lista questi due con il fileName perchè la path è sempre la stessa 
            Dim filePath = OpenFileDialog1.FileNames
            Dim fileCount = OpenFileDialog1.FileNames
            Dim iData, iCount As Integer
            iCount = filePath.Length
            iData = 0
            Dim j As Integer = 0
            Dim str As String
            Dim str2 As String
            ' The For bounds are fixed on entry, so reusing iData as the row index inside the loop
            ' does not change the number of passes.
            For j = iData To iCount - 1
                DataGridView5.Rows.Add()
                ' Rows.Add places the row just above the trailing new row, so Rows.Count - 2 is
                ' the row just added.
                iData = DataGridView5.Rows.Count - 2
                DataGridView5.Rows(iData).Cells(0).Value = filePath(j)
                Dim array() As String
                array = Split(filePath(j), "\")
                DataGridView5.Rows(iData).Cells(2).Value = "Out_" & array(UBound(array))
                str = DataGridView5.Rows(iData).Cells(2).Value
                str2 = DataGridView5.Rows(iData).Cells(0).Value
                ' The folder is derived the same way as in the double-click handler.
                DataGridView5.Rows(iData).Cells(1).Value = str2.Substring(0, str2.Length - str.Length + 4)
                DataGridView5.Rows(iData).Selected = True
            Next
        End If
        ' Multiselect is switched back off for the single-file pick in the double-click handler.
        OpenFileDialog1.Multiselect = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error Resume Next

        Dim str As String
        Dim iData As Integer
        FolderBrowserDialog1.ShowDialog()
        str = FolderBrowserDialog1.SelectedPath

        If Not str = "" Then
            ' Every data row gets the same folder; an empty path from a cancelled dialog changes
            ' nothing.
            For iData = 0 To DataGridView5.Rows.Count - 2
                DataGridView5.Rows(iData).Cells(1).Value = str & "\"
            Next iData
            DataGridView5.SelectAll()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        On Error Resume Next

        Dim strInFilNam As String
        Dim iData As Integer
        strInFilNam = InputBox("Insert the Output File Name.")

        If Not strInFilNam = "" Then
            ' Every row gets the same name, so rows sharing a folder target the same path, and
            ' because each save deletes an existing file first, the last such row's table is what
            ' remains.
            For iData = 0 To DataGridView5.Rows.Count - 2
                DataGridView5.Rows(iData).Cells(2).Value = strInFilNam
            Next iData
            DataGridView5.SelectAll()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        On Error Resume Next

        Dim answer As String = MsgBox("Can you really start with bulk data processing?", vbYesNo + vbQuestion)

        If answer = vbYes Then

            'imposto il cursore come clessidra
            Me.Cursor = Cursors.WaitCursor

            Dim i As Integer = 0
            ProgressBar1.Value = 0
            ProgressBar1.Minimum = 0
            ' Maximum equals the number of data rows, and each finished row steps the bar by one.
            ProgressBar1.Maximum = DataGridView5.Rows.Count - 1
            ProgressBar1.Step = 1
            For i = 0 To DataGridView5.Rows.Count - 2
                Dim infile As String = (i + 1) & "/" & (DataGridView5.Rows.Count - 1)

                ' Appending an empty string turns an empty cell into "" rather than Nothing.
                Dim inputPath As String = DataGridView5.Rows(i).Cells(0).Value & ""
                Dim outputFolder As String = DataGridView5.Rows(i).Cells(1).Value.ToString
                Dim outputName As String = DataGridView5.Rows(i).Cells(2).Value.ToString

                'apro il file
                OpenFileDialog1.FileName = DataGridView5.Rows(i).Cells(0).Value.ToString
                ' A variable keeps the previous row's value when its assignment fails, so the reader
                ' starts as Nothing and an empty input cell gives an empty path.
                Dim inputFDC As System.IO.StreamReader = Nothing
                inputFDC = New System.IO.StreamReader(inputPath)
                ' An input that cannot be read stops the run with the reason.
                If inputFDC Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, vbCritical)
                    Exit Sub
                End If
                Dim textFDC As String = ""
                ' The first read is discarded, so the file's first line is skipped and data starts
                ' at the second line.
                textFDC = inputFDC.ReadLine
                textFDC = inputFDC.ReadLine 'dopo inizzio immediatemente perchè mi interessa solo HighFreq
                Form1.DataGridView1.Rows.Clear()
                Dim chunks() As String
                While Not textFDC Is Nothing
                    ' Each line needs at least two tab-separated fields; a line without a tab
                    ' makes chunks(1) fail, and the error check further down catches that.
                    chunks = textFDC.Split(vbTab)
                    Form1.DataGridView1.Rows.Add()
                    Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 2).Cells(0).Value = chunks(0)
                    Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 2).Cells(1).Value = chunks(1)
                    textFDC = inputFDC.ReadLine
                End While
                inputFDC.Close()
                'creo l'array con i valori delle percentuali
                Dim values(Form1.DataGridView1.Rows.Count - 2) As Decimal
                Dim iperc As Integer = 0
                For iperc = 0 To Form1.DataGridView1.Rows.Count - 2
                    ' Converting the cell text to Decimal fails for a non-numeric value, and the
                    ' later error check also reports that.
                    values(iperc) = Form1.DataGridView1.Rows(iperc).Cells(1).Value.ToString
                Next iperc
                'va in ordine crescente dall'alto verso il basso
                Array.Sort(values)

                'elaboro la percentile
                Form1.DataGridView2.Columns.Clear()
                Form1.DataGridView2.Columns.Add("X", "Percentil")
                Form1.DataGridView2.Columns.Add("X", "Value")
                'creo una per una le righe (percentili) fino a 100% + una dove metto il minimo
                iperc = 0
                ' Adds 201 rows holding 0, 0.5, ... 100 in the first column.
                Do
                    Form1.DataGridView2.Rows.Add(iperc * 0.5)
                    iperc += 1
                Loop Until iperc > 200
                'inserisco i valori per ogni riga (percentili)
                Dim y As Decimal
                Dim position As Integer
                For iperc = 1 To 200
                    y = Form1.DataGridView2.Rows(iperc).Cells(0).Value
                    ' Maps the percentage to an index counted down from the top of the sorted
                    ' array. With 11 values, 50 gives (100 - 50) / 100 * 10 = 5, the median. 100
                    ' gives 0, the minimum. 0.5 gives 9.95, rounded to 10, the maximum.
                    position = ((y - 100) * -1) / 100 * (Form1.DataGridView1.Rows.Count - 2)
                    ' Row 0 and the last row are overwritten below with the maximum and the minimum.
                    Form1.DataGridView2.Rows(iperc).Cells(1).Value = values(position).ToString
                Next iperc
                'completo con il "minimo"
                Form1.DataGridView2.Rows(Form1.DataGridView2.Rows.Count - 2).Cells(1).Value = values(0).ToString

                'completo con il "massimo"
                Dim max As Decimal = Form1.DataGridView1.Rows(0).Cells(1).Value
                Dim h As Integer
                ' Row 0, which the loop above leaves unset, takes the largest value found by this
                ' scan of DataGridView1's second column.
                For h = 1 To Form1.DataGridView1.Rows.Count - 2
                    If Form1.DataGridView1.Rows(h).Cells(1).Value > max Then
                        max = Form1.DataGridView1.Rows(h).Cells(1).Value
                    End If
                Next h
                Form1.DataGridView2.Rows(0).Cells(1).Value = max
                ' A bad line or value stops the run with the reason, before its file is written.
                If Err.Number <> 0 Then
                    Me.Cursor = Cursors.Default
                    MsgBox(inputPath & ": " & Err.Description, vbCritical)
                    Exit Sub
                End If

                'salvo
                Dim c2 As Integer
                ' c2 is the last DataGridView2 row written and c3 the last column index.
                c2 = Form1.DataGridView2.Rows.Count - 2
                Dim c3 As Integer
                c3 = Form1.DataGridView2.Columns.Count - 1
                Dim strwrit As String = ""
                Dim saveFileDialog1 As New SaveFileDialog
                ' The dialog is never shown; it only holds the output path, the folder cell
                ' (ending in a backslash) joined to the name cell.
                saveFileDialog1.FileName = DataGridView5.Rows(i).Cells(1).Value.ToString & DataGridView5.Rows(i).Cells(2).Value.ToString
                ' An existing output is deleted so that AppendText starts an empty file instead of
                ' adding to the old one.
                If System.IO.File.Exists(saveFileDialog1.FileName) = True Then
                    System.IO.File.Delete(saveFileDialog1.FileName)
                End If
                ' Nothing first, so a failed open is not hidden by the previous row's writer.
                Dim mySave As System.IO.StreamWriter = Nothing
                mySave = System.IO.File.AppendText(saveFileDialog1.FileName)
                ' An output that cannot be written stops the run with the reason.
                If mySave Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, vbCritical)
                    Exit Sub
                End If

                'scrivo le intestazioni
                Dim j As Integer
                For j = 0 To c3
                    ' The header line is Percentil and Value, each followed by a tab, including
                    ' the last.
                    strwrit = strwrit & Form1.DataGridView2.Columns.Item(j).HeaderText & vbTab
                Next j
                mySave.WriteLine(strwrit)
                strwrit = ""

                'scrivo i valori delle timeseries
                Dim c1 As Integer
                For c1 = 0 To c2
                    For j = 0 To c3
                        ' Each row is written as its two cells, each followed by a tab.
                        strwrit = strwrit & Form1.DataGridView2.Rows(c1).Cells(j).Value & vbTab
                    Next j
                    mySave.WriteLine(strwrit)
                    strwrit = ""
                Next c1
                mySave.Flush()
                mySave.Close()
                'clear all
                Form1.CloseDataToolStripMenuItem.PerformClick()
                strwrit = ""
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Update()
                ProgressBar1.Refresh()
                ' DoEvents lets the bar repaint and the form respond between files.
                My.Application.DoEvents()
            Next i
            ' ripristino il cursore originale
            Me.Cursor = Cursors.Default
            MsgBox("Calculation was completed.", vbInformation)
            Beep()
            Beep()
            ' The bar is reset to empty for the next run.
            ProgressBar1.Value = 0

        End If

    End Sub


End Class
