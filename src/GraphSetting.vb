Public Class GraphSetting

    Private Sub GraphSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid edits Form1's chart itself, so a changed property shows on the graph at once.
        PropertyGrid1.SelectedObject = Form1.Chart1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
