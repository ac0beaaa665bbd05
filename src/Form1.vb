' Handles the form's menu commands: importing tab-separated outflow data from a text file into
' DataGridView1, showing Form2 as a modal dialog, opening the user's manual PDF, and switching to
' the input-data view. The import handler reads the file line by line and fills the first two grid
' columns. The view handler sets menu checks, the selected tab and toolbar visibility together so
' that they stay in agreement.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Import Data"

    Private Sub OpenDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDataToolStripMenuItem.Click
        ' With On Error Resume Next, a failing statement is skipped and the next one runs, so
        ' errors here never reach the user except through the explicit checks.
        On Error Resume Next

        OpenFileDialog1.Filter = "Text document (*.txt)|*.TXT"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Open Outflow Data"
        OpenFileDialog1.ShowDialog()
        ' FileName was reset to empty before the dialog, so a cancelled dialog leaves it empty and
        ' nothing is imported.
        If OpenFileDialog1.FileName <> "" Then

            Me.Text = "FDC 2.1 - Importing Data..."
            If Not System.IO.File.Exists(OpenFileDialog1.FileName) Then
                MsgBox("File (" & OpenFileDialog1.FileName & ") is not exist.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            'Create an instance of the StreamReader object to read from a file.
            Dim sr As New StreamReader(OpenFileDialog1.FileName)
            ' A file that cannot be opened is refused with the reason, and the grid is kept.
            If sr Is Nothing Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim Arr() As String
            Dim myLine As String = ""

            ' The first line is discarded as a header and the second is the first data row; a
            ' one-line file still clears the grid but adds no rows.
            myLine = sr.ReadLine
            myLine = sr.ReadLine
            DataGridView1.Rows.Clear()
            Dim P As Integer = 0
            Do While Not myLine Is Nothing
                ' Only the first two tab-separated fields are used; a line without a tab makes
                ' Arr(1) fail, which is skipped, leaving that row's second cell blank.
                Arr = myLine.Split(ControlChars.Tab)
                P += 1
                DataGridView1.Rows.Add()

                ' Count - 2 targets the row just added, assuming the grid keeps a blank new-row
                ' last: after the first Add, Count is 2 and row 0 is filled.
                DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = Arr(0)
                DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(1).Value = Arr(1)

                myLine = sr.ReadLine
            Loop

            sr.Close()

            ' For example, C:\data\river.txt gives the title "FDC 2.1 - river".
            Me.Text = "FDC 2.1 - " & IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

        End If
        ' This reset runs whether or not a file was chosen.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AboutAMn10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutAMn10ToolStripMenuItem.Click
        Form2.ShowDialog()
    End Sub

    Private Sub UsersManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersManualToolStripMenuItem.Click
        On Error Resume Next

        Dim str As String
        str = My.Application.Info.DirectoryPath & "/FDC 2.1 - User's Manual.pdf"
        If System.IO.File.Exists(str) Then
            ' Opening a file path this way hands it to the shell, which launches the viewer
            ' associated with PDF files.
            System.Diagnostics.Process.Start(str)
        Else
            MsgBox("User's Manual file is not exist.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub InputDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputDataToolStripMenuItem.Click
        InputDataToolStripMenuItem.Checked = True
        ResultTableToolStripMenuItem.Checked = False
        ResultGraphToolStripMenuItem.Checked = False
        TabControl1.SelectedIndex = 0
        ToolStripButton21.Checked = True
        ToolStripButton22.Checked = False
        ToolStripButton23.Checked = False

        ' In this view, the controls listed next are hidden and buttons 24 and 28 to 31 with
        ' separator 19 are shown.
        ToolStripDropDownButton2.Visible = False
        ToolStripDropDownButton1.Visible = False
        ToolStripButton25.Visible = False
        ToolStripButton32.Visible = False
        ToolStripButton28.Visible = True
        ToolStripButton29.Visible = True
        ToolStripButton30.Visible = True
        ToolStripButton31.Visible = True
        ToolStripSeparator19.Visible = True
        ToolStripButton24.Visible = True
    End Sub

#End Region

End Class
