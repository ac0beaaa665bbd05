Imports System.IO
Imports System.Resources

''' <summary>
''' Batch form: each grid row pairs an input file with an output folder and name, and Run writes one
''' monthly percentile table per row.
''' </summary>
Public Class BDP_M
    ''' <summary>
    ''' Double-clicking column 0 picks a single input file and refills its output folder and name;
    ''' double-clicking column 1 picks the output folder.
    ''' </summary>
    Private Sub DataGridView5_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick
        On Error Resume Next

        Dim output_folder As String
        Dim i As Integer = e.RowIndex
        Dim j As Integer = e.ColumnIndex
        Dim texto As String

        If j = 0 Then

            OpenFileDialog1.Title = "FDC 2.1"
            OpenFileDialog1.Multiselect = False
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

            DataGridView5.Rows.Item(i).Cells(0).Value = OpenFileDialog1.FileName

            Dim temporal() As String
            Dim textoAUX As String

            temporal = Split(OpenFileDialog1.FileName, "\")
            DataGridView5.Rows.Item(i).Cells(2).Value = "Out_" & temporal(UBound(temporal))
            texto = OpenFileDialog1.FileName
            textoAUX = DataGridView5.Rows.Item(i).Cells(2).Value
            ' Cutting the length of the name without its "Out_" prefix leaves the folder with its
            ' trailing backslash. For "C:\d\a.txt" (10 chars) and "Out_a.txt" (9): 10 - 9 + 4 = 5
            ' gives "C:\d\".
            output_folder = (texto.Substring(0, texto.Length - textoAUX.Length + 4))
            DataGridView5.Rows.Item(i).Cells(1).Value = output_folder

        ElseIf j = 1 Then

            ' In Visual Basic, Nothing = "" is True, so an empty cell leaves the dialog's previous
            ' path.
            If Not DataGridView5.Rows.Item(i).Cells(1).Value = "" Then
                FolderBrowserDialog1.SelectedPath = DataGridView5.Rows.Item(i).Cells(1).Value
            End If

            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            texto = FolderBrowserDialog1.SelectedPath

            ' A backslash is appended so the folder cell can be joined directly to the file name
            ' when saving.
            DataGridView5.Rows.Item(i).Cells(1).Value = texto & "\"

        End If

        DataGridView5.SelectAll()
        DataGridView5.Select()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next

        Dim row As Integer
        Dim temp() As String
        Dim output_filename As String
        Dim input_filepath As String

        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog1.Title = "FDC 2.1"
        OpenFileDialog1.Multiselect = True

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then

            Dim archivos() As String = OpenFileDialog1.FileNames                      ' trae la lista de archivos seleccionados
            Dim longura As Integer = OpenFileDialog1.FileNames.Length                 ' saca la cantidad de archivos elegidos
            Dim i As Integer = 0
            Dim FilePathLength As Integer

            Do While i <= longura - 1

                DataGridView5.Rows.Add()
                ' Count - 2 is the row just added, because the grid keeps its empty new row last.
                row = DataGridView5.Rows.Count - 2
                DataGridView5.Rows.Item(row).Cells(0).Value = archivos(i)
                temp = Split(archivos(i), "\")
                DataGridView5.Rows.Item(row).Cells(2).Value = "Out_" & temp(UBound(temp))
                output_filename = DataGridView5.Rows.Item(row).Cells(2).Value
                input_filepath = DataGridView5.Rows.Item(row).Cells(0).Value
                ' Same folder cut as in the double-click handler: the "+ 4" cancels the "Out_"
                ' prefix, so only the file name is removed.
                DataGridView5.Rows.Item(row).Cells(1).Value = input_filepath.Substring(0, input_filepath.Length - output_filename.Length + 4)
                DataGridView5.Rows.Item(row).Selected = True

                i = i + 1

            Loop

        End If

        OpenFileDialog1.Multiselect = False

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error Resume Next

        Dim order_path As String

        FolderBrowserDialog1.ShowDialog()
        order_path = FolderBrowserDialog1.SelectedPath

        If order_path <> "" Then

            ' Count - 2 skips the empty new row at the end of the grid.
            For i As Integer = 0 To DataGridView5.Rows.Count - 2

                DataGridView5.Rows.Item(i).Cells(1).Value = order_path & "\"

            Next

            DataGridView5.SelectAll()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        On Error Resume Next

        Dim order_filename As String

        order_filename = InputBox("Insert the Output File Name.")

        If order_filename <> "" Then


            For i As Integer = 0 To DataGridView5.Rows.Count - 2  ' lee filas

                DataGridView5.Rows.Item(i).Cells(2).Value = order_filename

            Next

            DataGridView5.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Processes every row in turn, using Form1's grids as work tables, and advances the progress
    ''' bar by one per file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        On Error Resume Next

        Dim result As String = MsgBox("Can you really start with bulk data processing?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If result = DialogResult.Yes Then

            Me.Cursor = Cursors.WaitCursor

            ProgressBar1.Value = 0
            ProgressBar1.Minimum = 0
            ' Rows.Count - 1 equals the number of files, since the loop below stops before the
            ' grid's empty new row.
            ProgressBar1.Maximum = DataGridView5.Rows.Count - 1
            ProgressBar1.Step = 1

            For i As Integer = 0 To DataGridView5.Rows.Count - 2

                Dim Cuenta_Shownow As String = (CStr(i + 1)) & "/" & DataGridView5.Rows.Count - 1
                Dim input_filepath As String = DataGridView5.Rows.Item(i).Cells(0).Value & ""
                Dim output_filepath As String = (DataGridView5.Rows.Item(i).Cells(1).Value.ToString)
                Dim output_filename As String = (DataGridView5.Rows.Item(i).Cells(2).Value.ToString)

                '------------------------- Obtaining Data -----------------------------------------

                OpenFileDialog1.FileName = DataGridView5.Rows.Item(i).Cells(0).Value.ToString
                ' A variable keeps the previous row's value when its assignment fails, so the reader
                ' starts as Nothing and an empty input cell gives an empty path.
                Dim myReader As System.IO.StreamReader = Nothing
                myReader = New System.IO.StreamReader(input_filepath)
                ' An input that cannot be read stops the run with the reason.
                If myReader Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'levanto el archivo

                Dim myString As String = ""
                Dim temp() As String
                Dim row As Integer
                Dim MonthLoop As Integer
                Dim TotMonths As Integer
                Dim month As Integer
                Dim monthAsString As String
                Dim dateTime As Date
                Dim Cnt As Integer
                Dim ColumnLoop As Integer
                Dim percentiles As Integer
                Dim lastrow As Integer
                Dim lastcolumn As Integer
                Dim outputText As String
                Dim sw As System.IO.StreamWriter = Nothing               ' so a failed open is not hidden by the previous row's writer
                Dim data() As Decimal
                Dim Value As Decimal
                Dim DiscretePoint As Decimal
                Dim Location As Integer

                ' The first line is read and dropped as a header; the second read is the first
                ' data line.
                myString = myReader.ReadLine
                myString = myReader.ReadLine
                Form1.DataGridView1.Rows.Clear()

                Do While (Not myString Is Nothing)

                    temp = myString.Split(vbTab)                        ' Vuelco en el vector temp "tabulado" los datos de la fila.
                    Form1.DataGridView1.Rows.Add()                                   ' Agrego una fila.
                    Form1.DataGridView1.Rows.Item(Form1.DataGridView1.Rows.Count - 2).Cells(0).Value = temp(0)    ' en la última fila del dgv cargo fecha.
                    Form1.DataGridView1.Rows.Item(Form1.DataGridView1.Rows.Count - 2).Cells(1).Value = temp(1)    ' en la última fila del dgv cargo dato.
                    myString = myReader.ReadLine

                Loop

                myReader.Close()

                '---------------------------- Summarize Data --------------------------------------
                TotMonths = 11        'the quantity of months is established here
                ReDim data(TotMonths)   'proper to store the values of months quantity
                'Roll out the concentration values according to the *month*.
                Form1.DataGridView2.Columns.Clear()

                Form1.DataGridView2.Columns.Add("X", "Percentil")
                For MonthLoop = 0 To TotMonths
                    Form1.DataGridView2.Columns.Add("X", CStr(MonthLoop + 1))
                Next

                ' 201 rows labelled 0, 0.5, ... 100 in half-percent steps.
                For percentiles = 0 To 200
                    Form1.DataGridView2.Rows.Add(percentiles * 0.5)
                Next

                For MonthLoop = 0 To TotMonths
                    Form1.DataGridView4.Rows.Clear()
                    month = MonthLoop + 1                                         ' Now, you are working with the month variable

                    For row = 0 To Form1.DataGridView1.Rows.Count - 2      ' with each row from Datagridview1
                        ' CDate parses with the current culture, so the date format of the files
                        ' has to match it.
                        dateTime = CDate(Form1.DataGridView1.Rows.Item(row).Cells(0).Value) ' take date stored in column 1 as a date variable)
                        ' Rows are grouped by calendar month only, so all years of the same month
                        ' go into one column.
                        If dateTime.Month = month Then
                            Form1.DataGridView4.Rows.Add(Form1.DataGridView1.Rows.Item(row).Cells(1).Value)     'Be careful here. If there are conditions not met (as NaN), the method ".Sort" arise problems
                        End If
                    Next

                    ' The upper bound is the last data index, so the array holds exactly the
                    ' matched rows. A month with no rows gives an empty array, and the failing
                    ' reads below are skipped by On Error Resume Next.
                    ReDim data((Form1.DataGridView4.Rows.Count) - 2)  ' Expland the vector to the proper size

                    For row = 0 To Form1.DataGridView4.Rows.Count - 2

                        data(row) = Form1.DataGridView4.Rows(row).Cells(0).Value.ToString

                    Next

                    ' Sorting is ascending, so index 0 is the minimum and the last index is the
                    ' maximum. The percentile indexes above rely on this order.
                    Array.Sort(data)                                         ' Sort the values to properly calculate percentiles

                    'Starts here the percentiles calculations
                    '-----------------------------------------------------------

                    For Cnt = 1 To 200


                        DiscretePoint = CDec(Form1.DataGridView2.Rows.Item(Cnt).Cells(0).Value)
                        ' Location maps the point p to index (100 - p)% of the last index of the
                        ' sorted month values, so high p reads low values. With 100 values the
                        ' last index is 99: p = 0.5 gives 99.5 / 100 * 99 = 98.505, and CInt
                        ' rounds that to 99; p = 100 gives index 0.
                        Location = CInt((-(DiscretePoint - 100)) / 100 * (Form1.DataGridView4.Rows.Count - 2))
                        Form1.DataGridView2.Rows.Item(Cnt).Cells(MonthLoop + 1).Value = data(Location).ToString  'row 0 gets the maximum below
                    Next
                    ' The last percentile row, labelled 100, receives data(0), the smallest value
                    ' of the month.
                    Form1.DataGridView2.Rows.Item(Form1.DataGridView2.Rows.Count - 2).Cells(MonthLoop + 1).Value = data(0).ToString

                    '-----------------------------------------------------------------------
                    'for each month the Max value between percentiles and points will incoming
                    Value = CDec(Form1.DataGridView4.Rows(0).Cells(0).Value)
                    For Location = 1 To Form1.DataGridView4.Rows.Count - 2
                        If Form1.DataGridView4.Rows(Location).Cells(0).Value > Value Then
                            Value = CDec(Form1.DataGridView4.Rows(Location).Cells(0).Value)
                        End If
                    Next
                    ' Row 0 is overwritten here, so the first data row of the output always holds
                    ' the month maximum.
                    Form1.DataGridView2.Rows.Item(0).Cells(MonthLoop + 1).Value = Value    ' Put this value in the DatagridView2 forming a new row with the summarize data
                    Form1.DataGridView4.Rows.Clear()           ' this erases the Datagridview4 values


                Next

                '----------------------------- Writing Text File ------------------------------------
                'I repite a loop thought the two months vars. The first, the rows, the second, the columns.
                lastrow = (Form1.DataGridView2.Rows.Count) - 2          'I set this variables to find the reference numbers in loops
                lastcolumn = Form1.DataGridView2.Columns.Count - 1
                outputText = ""

                Dim saveFileDialog1 As New SaveFileDialog()

                ' The folder cell must end in a backslash, because folder and name are joined with
                ' no separator.
                saveFileDialog1.FileName = DataGridView5.Rows.Item(i).Cells(1).Value.ToString + DataGridView5.Rows.Item(i).Cells(2).Value.ToString    'reading from the window

                ' The file is deleted first because AppendText would otherwise add to the old
                ' content.
                If System.IO.File.Exists(saveFileDialog1.FileName) = True Then    'checks is the file already exists, and if so, erase the content for an update 

                    System.IO.File.Delete(saveFileDialog1.FileName)

                End If

                'Writing the headers
                sw = System.IO.File.AppendText(saveFileDialog1.FileName)  'creates a new text file ready to input lines
                ' An output that cannot be written stops the run with the reason.
                If sw Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'insert the headers
                For ColumnLoop = 0 To lastcolumn
                    outputText = outputText & Form1.DataGridView2.Columns.Item(ColumnLoop).HeaderText & vbTab
                Next
                'Insert the info line
                sw.WriteLine(outputText)
                outputText = ""

                'Insert the data
                For row = 0 To lastrow
                    For ColumnLoop = 0 To lastcolumn
                        ' Every line, headers included, ends with a trailing tab.
                        outputText = outputText & Form1.DataGridView2.Rows(row).Cells(ColumnLoop).Value & vbTab  'to keep tab delimited data original format
                    Next
                    sw.WriteLine(outputText)
                    outputText = ""                         ' after writing the line, initializes the variable for the next one

                Next

                'Closing and cleaning up
                sw.Flush()
                sw.Close()
                Form1.CloseDataToolStripMenuItem.PerformClick()
                ProgressBar1.Value += 1
                ProgressBar1.Update()
                ProgressBar1.Refresh()
                My.Application.DoEvents()

            Next

            Me.Cursor = Cursors.Default
            MsgBox("Calculation completed.", MsgBoxStyle.Information)
            Beep()
            Beep()
            ProgressBar1.Value = 0


        End If

    End Sub

    Private Sub BDP_M_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
