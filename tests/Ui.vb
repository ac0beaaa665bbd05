<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: the main window that My.Forms gives, data put in as Open
''' Data puts it, and a timer that answers the dialogs that a click opens.
''' </summary>
Friend Module Ui

    ' A new main window, shown, with new dialogs beside it, as at the program's start.
    Function Main() As Form1
        With FDC_2_1.My.MyProject.Forms
            .Form1 = Nothing
            .Form4 = Nothing
            .BDP_F = Nothing
            .BDP_Y = Nothing
            .BDP_M = Nothing
            .Form1.Show()
            Return .Form1
        End With
    End Function

    ' Puts "date TAB discharge" lines into the input grid, one row a line.
    Sub Fill(window As Form1, lines As IEnumerable(Of String))
        For Each line In lines
            window.DataGridView1.Rows.Add(line.Split(ControlChars.Tab))
        Next
    End Sub

    ' A daily series from the start date, as "date TAB discharge" lines.
    Function Daily(start As Date, days As Integer, discharge As Func(Of Date, Double)) As String()
        Return Enumerable.Range(0, days).Select(Function(i) start.AddDays(i).ToString("yyyy-MM-dd") & ControlChars.Tab & discharge(start.AddDays(i)).ToString(Globalization.CultureInfo.InvariantCulture)).ToArray()
    End Function

    ' A new empty folder for the files of one test.
    Function Folder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    ' One column of the result table, row 0 to row 200.
    Function Column(window As Form1, index As Integer) As Double()
        Return Enumerable.Range(0, 201).Select(Function(row) CDbl(window.DataGridView2.Rows(row).Cells(index).Value)).ToArray()
    End Function

    ' A step of a dialog: types the text, if any, into its text or file name box, then presses its
    ' button with the caption.
    Function Press(caption As String, Optional typed As String = Nothing) As (String, Action(Of Form))
        Return (caption, Sub(dialog)
                             If typed IsNot Nothing Then Descendants(dialog).First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList)).Text = typed
                         End Sub)
    End Function

    Private Function Descendants(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' Runs the click while a timer plays the steps in turn, each on the newest dialog open once it
    ' shows the step's button, and cancels any dialog left once they are played; gives back the
    ' text of each message box met.
    Function Answering(click As Action, ParamArray steps() As (Caption As String, Act As Action(Of Form))) As List(Of String)
        Dim queue As New Queue(Of (Caption As String, Act As Action(Of Form)))(steps)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim button = If(queue.Count = 0, Nothing, Descendants(dialog).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = queue.Peek().Caption))
                If queue.Count > 0 AndAlso button Is Nothing Then Return
                If message IsNot Nothing Then messages.Add(message.GetValue(dialog))
                If button Is Nothing Then
                    dialog.DialogResult = DialogResult.Cancel
                Else
                    Dim nextStep = queue.Dequeue()
                    dialog.BeginInvoke(Sub()
                                           nextStep.Act(dialog)
                                           button.PerformClick()
                                       End Sub)
                End If
            End Sub
        timer.Start()
        click()
        timer.Stop()
        Return messages
    End Function

End Module
