''' <summary>
''' Builds a batch list of tab-separated text inputs in DataGridView5, then turns each input into a
''' per-year percentile table. In DataGridView5, column 0 holds the input path, column 1 the output
''' folder ending in a backslash, and column 2 the output file name. Rows are filled by picking
''' files, by double-clicking a cell, or by setting one folder or one name on every row at once. The
''' bulk run walks the rows in order: it loads date and value pairs into Form1.DataGridView1, builds
''' the table in Form1.DataGridView2 with Form1.DataGridView4 as scratch space for one year, and
''' writes the table to folder plus name. Loops stop at Rows.Count - 2 and added rows are found
''' there, so each grid's last row is left out as the new-row line.
''' </summary>
Public Class BDP_Y

    Private Sub DataGridView5_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking column 0 picks a new input file for that row and derives its folder and
    ''' output name; double-clicking column 1 picks only the output folder. Other columns change
    ''' nothing.
    ''' </summary>
    Private Sub DataGridView5_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick
        On Error Resume Next
        Dim GetPath As String
        Dim selectedrow As Integer = e.RowIndex
        Dim selectedcolumn As Integer = e.ColumnIndex
        If selectedcolumn = 0 Then
            OpenFileDialog1.Title = "FDC 2.1"
            OpenFileDialog1.Multiselect = False
            ' A cancelled dialog leaves the row as it was.
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

            DataGridView5.Rows(selectedrow).Cells(0).Value = OpenFileDialog1.FileName
            Dim strarr() As String
            strarr = Split(OpenFileDialog1.FileName, "\")
            ' The output name is the input's own file name with "Out_" in front, so
            ' "C:\data\a.txt" gives "Out_a.txt".
            DataGridView5.Rows(selectedrow).Cells(2).Value = ("Out_" & strarr(UBound(strarr)))
            GetPath = OpenFileDialog1.FileName
            Dim GetFileName As String
            GetFileName = DataGridView5.Rows(selectedrow).Cells(2).Value
            ' The output name is four characters longer than the input name, so cutting its length
            ' minus 4 off the path leaves the folder with its backslash: "C:\data\a.txt" is 13
            ' long, "Out_a.txt" is 9, and 13 - 9 + 4 = 8 gives "C:\data\".
            DataGridView5.Rows(selectedrow).Cells(1).Value = GetPath.Substring(0, GetPath.Length - GetFileName.Length + 4)
        ElseIf selectedcolumn = 1 Then
            If DataGridView5.Rows(selectedrow).Cells(1).Value <> "" Then
                ' The folder dialog starts at the row's current folder when one is set.
                FolderBrowserDialog1.SelectedPath = DataGridView5.Rows(selectedrow).Cells(1).Value
            End If
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            GetPath = FolderBrowserDialog1.SelectedPath
            ' The backslash is needed because the bulk run joins folder and name with no
            ' separator.
            DataGridView5.Rows(selectedrow).Cells(1).Value = GetPath & "\"

        End If
        ' Selecting all rows and then focusing the grid shows the edited list as one selection.
        DataGridView5.SelectAll()
        DataGridView5.Select()
    End Sub

    ''' <summary>
    ''' Adds one row per chosen .txt file, with the same folder and output name rules as the column
    ''' 0 double-click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog1.Title = "FDC 2.1"
        OpenFileDialog1.Multiselect = True
        ' Clearing the name first makes a cancelled dialog leave FileName empty, so no rows are
        ' added.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then

            Dim FilePath() As String = OpenFileDialog1.FileNames

            Dim FlNme() As String = (OpenFileDialog1.FileNames)
            Dim i As Integer
            Dim n As Integer
            n = FilePath.Length
            Dim k As Integer = 0
            For i = k To n - 1
                DataGridView5.Rows.Add()
                ' Rows.Add puts the new row just above the new-row line, so it sits at Rows.Count
                ' - 2.
                Dim b As Integer = DataGridView5.Rows.Count - 2

                DataGridView5.Rows(b).Cells(0).Value = FilePath(i)
                Dim strarr() As String
                strarr = Split(FilePath(i), "\")
                DataGridView5.Rows(b).Cells(2).Value = ("Out_" & strarr(UBound(strarr)))
                Dim GetPath As String
                Dim GetFileName As String
                GetFileName = DataGridView5.Rows(b).Cells(2).Value
                GetPath = DataGridView5.Rows(b).Cells(0).Value
                DataGridView5.Rows(b).Cells(1).Value = GetPath.Substring(0, GetPath.Length - GetFileName.Length + 4)
                DataGridView5.Rows(b).Selected = True

            Next
        End If
        ' Multiselect is switched back off so the single-file double-click does not inherit it.
        OpenFileDialog1.Multiselect = False
    End Sub
    ''' <summary>
    ''' Sets one output folder on every list row; a cancelled dialog gives an empty path and nothing
    ''' changes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim GetPath As String
        Dim i As Integer
        Dim k As Integer = 0
        FolderBrowserDialog1.ShowDialog()
        GetPath = FolderBrowserDialog1.SelectedPath
        If GetPath <> "" Then
            For i = k To DataGridView5.Rows.Count - 2
                DataGridView5.Rows(i).Cells(1).Value = GetPath & "\"
            Next
            DataGridView5.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Sets one output file name on every list row; an empty answer or a cancelled box returns ""
    ''' and nothing changes.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Dim GetFileName As String
        Dim i As Integer
        Dim k As Integer = 0
        GetFileName = InputBox("Insert the Output File Name.", "")
        If GetFileName <> "" Then
            For i = k To DataGridView5.Rows.Count - 2
                DataGridView5.Rows(i).Cells(2).Value = GetFileName
            Next
            DataGridView5.SelectAll()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With On Error Resume Next, any run-time error skips only the failing statement and
        ' execution goes on with the next one; the checks below stop the run on a failed file.
        On Error Resume Next
        Dim resp As String
        ' The run goes ahead only on Yes.
        resp = MsgBox("Can you really start with bulk calculation?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If resp = vbYes Then
            Dim strarr() As String
            Dim i As Integer
            Dim k As Integer
            Dim provatypestring As String
            Dim input_filepath As String
            Dim bdp_folder As String
            Dim oufil_name As String
            Dim GetDateLine As DateTime
            Dim GetDateSample As DateTime
            Me.Cursor = Cursors.WaitCursor
            ProgressBar1.Value = 0
            ProgressBar1.Minimum = 0
            ' The maximum equals the number of list rows, so the bar is full after the last file's
            ' step.
            ProgressBar1.Maximum = DataGridView5.Rows.Count - 1
            ProgressBar1.Step = 1
            For i = 0 To DataGridView5.Rows.Count - 2
                ' Form1's close-data menu command is run before each file is loaded.
                Form1.CloseDataToolStripMenuItem.PerformClick()
                provatypestring = (i + 1) & "/" & DataGridView5.Rows.Count - 1
                input_filepath = DataGridView5.Rows(i).Cells(0).Value & ""
                bdp_folder = DataGridView5.Rows(i).Cells(1).Value.ToString
                oufil_name = DataGridView5.Rows(i).Cells(2).Value.ToString
                OpenFileDialog1.FileName = DataGridView5.Rows(i).Cells(0).Value.ToString

                ' A variable keeps the previous row's value when its assignment fails, so the reader
                ' starts as Nothing and an empty input cell gives an empty path.
                Dim file_open As System.IO.StreamReader = Nothing
                file_open = New System.IO.StreamReader(input_filepath)
                ' An input that cannot be read stops the run with the reason.
                If file_open Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, vbCritical)
                    Exit Sub
                End If
                Dim stringa1 As String
                stringa1 = ""
                ' The first line is read and dropped, and the second is the first data line; a
                ' file with no data line skips the loop.
                stringa1 = file_open.ReadLine
                stringa1 = file_open.ReadLine
                Form1.DataGridView1.Rows.Clear()
                Dim j As Integer = 0

                Do While stringa1 IsNot Nothing
                    strarr = stringa1.Split(vbTab)
                    j = j + 1
                    Form1.DataGridView1.Rows.Add()
                    ' Field 0 of each line is kept as the date and field 1 as the value.
                    Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 2).Cells(0).Value = strarr(0)
                    Form1.DataGridView1.Rows(Form1.DataGridView1.Rows.Count - 2).Cells(1).Value = strarr(1)

                    stringa1 = file_open.ReadLine
                Loop
                file_open.Close()

                Dim ColumnHead As String
                Dim Nparameters As Integer = 0
                Dim my_vect() As String
                Dim my_vectnum() As Integer
                ' The first row's year starts the list of year headings joined by "&".
                GetDateLine = Form1.DataGridView1.Rows(0).Cells(0).Value
                ColumnHead = GetDateLine.Year
                ' Only every tenth row is checked from row 1, and a year is added only when it is
                ' later than the last one found. With 2001 in rows 0 to 364, 2002 is found at row
                ' 371.
                For j = 1 To Form1.DataGridView1.Rows.Count - 1 Step 10
                    GetDateSample = Form1.DataGridView1.Rows(j).Cells(0).Value
                    If GetDateSample.Year > GetDateLine.Year Then
                        GetDateLine = GetDateSample
                        ' Nparameters ends as the number of years minus one, which is the upper
                        ' bound of every per-year loop below.
                        Nparameters = Nparameters + 1
                        ColumnHead = ColumnHead & "&" & GetDateSample.Year
                    End If
                Next
                my_vect = ColumnHead.Split("&")
                ReDim my_vectnum(my_vect.Length - 1)
                For j = 0 To my_vect.Length - 1
                    my_vectnum(j) = my_vect(j)
                Next

                Form1.DataGridView2.Columns.Clear()
                Form1.DataGridView2.Columns.Add("X", "Percentil")
                For j = 0 To Nparameters
                    Form1.DataGridView2.Columns.Add("X", my_vectnum(j).ToString)
                Next

                ' Rows 0 to 200 hold the percent steps 0, 0.5, up to 100.
                For j = 0 To 200
                    Form1.DataGridView2.Rows.Add(j * 0.5)
                Next

                For j = 0 To Nparameters
                    Form1.DataGridView4.Rows.Clear()

                    Dim actual_year As Integer
                    actual_year = my_vectnum(j)
                    ' Copies into the scratch grid only the values whose date falls in the current
                    ' year.
                    For k = 0 To Form1.DataGridView1.Rows.Count - 2
                        GetDateLine = Form1.DataGridView1.Rows(k).Cells(0).Value
                        If GetDateLine.Year = actual_year Then
                            Form1.DataGridView4.Rows.Add(Form1.DataGridView1.Rows(k).Cells(1).Value)
                        End If
                    Next
                    ' The upper bound Rows.Count - 2 gives one slot per value, since the scratch
                    ' grid's last row is the new-row line.
                    Dim VetCalcol(Form1.DataGridView4.Rows.Count - 2) As Decimal
                    For k = 0 To Form1.DataGridView4.Rows.Count - 2
                        VetCalcol(k) = Form1.DataGridView4.Rows(k).Cells(0).Value.ToString
                    Next
                    ' Values are sorted ascending, so index 0 is the smallest.
                    Array.Sort(VetCalcol)
                    Dim percent As Decimal
                    Dim VetPos As Integer

                    For k = 1 To 200
                        percent = Form1.DataGridView2.Rows(k).Cells(0).Value
                        ' The position counts down from the top of the sorted list: for 101
                        ' values, percent 50 gives 0.5 * 100 = 50, the middle value, and percent
                        ' 100 gives index 0. This makes each row the value reached or passed by
                        ' that percent of the year's samples.
                        VetPos = ((percent - 100) * -1 / 100) * (Form1.DataGridView4.Rows.Count - 2)
                        Form1.DataGridView2.Rows(k).Cells(j + 1).Value = VetCalcol(VetPos).ToString
                    Next
                    ' The last table row, percent 100, gets the smallest value.
                    Form1.DataGridView2.Rows(Form1.DataGridView2.Rows.Count - 2).Cells(j + 1).Value = VetCalcol(0).ToString

                    Dim max As Decimal
                    ' Row 0, percent 0, is skipped by the loop above and gets the year's largest
                    ' value.
                    max = Form1.DataGridView4.Rows(0).Cells(0).Value
                    For k = 1 To Form1.DataGridView4.Rows.Count - 2
                        If Form1.DataGridView4.Rows(k).Cells(0).Value > max Then
                            max = Form1.DataGridView4.Rows(k).Cells(0).Value
                        End If
                    Next
                    Form1.DataGridView2.Rows(0).Cells(j + 1).Value = max

                    Form1.DataGridView4.Rows.Clear()
                Next
                ' A bad line, date or value stops the run with the reason, before its file is
                ' written.
                If Err.Number <> 0 Then
                    Me.Cursor = Cursors.Default
                    MsgBox(input_filepath & ": " & Err.Description, vbCritical)
                    Exit Sub
                End If

                Dim bdp_rows, bdp_col As Integer
                Dim StringaOut As String

                StringaOut = ""

                ' bdp_rows is the last table row index, 200, and bdp_col the last column index.
                bdp_rows = Form1.DataGridView2.Rows.Count - 2
                bdp_col = Form1.DataGridView2.Columns.Count - 1
                ' The dialog is never shown and only holds the target path of folder plus name.
                Dim SalvaFileDialog As New SaveFileDialog
                SalvaFileDialog.FileName = DataGridView5.Rows(i).Cells(1).Value.ToString & DataGridView5.Rows(i).Cells(2).Value.ToString
                ' An old file is deleted so that AppendText starts an empty file, not one added to
                ' the old contents.
                If System.IO.File.Exists(SalvaFileDialog.FileName) Then
                    System.IO.File.Delete(SalvaFileDialog.FileName)
                End If
                ' Nothing first, so a failed open is not hidden by the previous row's writer.
                Dim WrtFile As System.IO.StreamWriter = Nothing
                WrtFile = System.IO.File.AppendText(SalvaFileDialog.FileName)
                ' An output that cannot be written stops the run with the reason.
                If WrtFile Is Nothing Then
                    Me.Cursor = Cursors.Default
                    MsgBox(Err.Description, vbCritical)
                    Exit Sub
                End If

                ' The header line is the column headings, each followed by a tab; data lines below
                ' follow the same layout.
                For j = 0 To bdp_col
                    StringaOut = StringaOut & Form1.DataGridView2.Columns(j).HeaderText & vbTab
                Next
                WrtFile.WriteLine(StringaOut)
                StringaOut = ""

                For k = 0 To bdp_rows
                    For j = 0 To bdp_col
                        StringaOut = StringaOut & Form1.DataGridView2.Rows(k).Cells(j).Value & vbTab
                    Next
                    WrtFile.WriteLine(StringaOut)
                    StringaOut = ""

                Next
                WrtFile.Flush()
                WrtFile.Close()

                ' The bar moves one step per file, and DoEvents lets the window redraw during the
                ' long loop.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Update()
                ProgressBar1.Refresh()
                My.Application.DoEvents()

            Next
            Me.Cursor = Cursors.Default
            MsgBox("Calculation completed.", vbInformation)
            Beep()
            Beep()
            ' The bar is reset so the next run starts from empty.
            ProgressBar1.Value = 0
        End If

    End Sub

    Private Sub BDP_Y_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
