''' <summary>
''' Checks that a fresh window opens on the input tab, and that the full-series command turns five
''' discharges into a 201-row table, switches to the second tab and charts every row.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Sub StartsInTheInputViewAndRunsAFullSeriesFdc()
        Dim window = Main()
        Assert.Equal("FDC 2.1", window.Text)
        Assert.Equal(3, window.TabControl1.TabPages.Count)
        Assert.Equal(0, window.TabControl1.SelectedIndex)
        Assert.True(window.InputDataToolStripMenuItem.Checked)
        Fill(window, {"2001-01-01" & vbTab & "3", "2001-01-02" & vbTab & "1", "2001-01-03" & vbTab & "4", "2001-01-04" & vbTab & "1.5", "2001-01-05" & vbTab & "9"})

        window.FullTimeSeriesFDCToolStripMenuItem.PerformClick()

        ' Row 0 is 0 %, the largest flow; row 200 is 100 %, the smallest.
        Dim values = Column(window, 1)
        Assert.Equal(9, values(0))
        ' Row 74 holds 37 %: index 0.63 * 4, 2.52, rounded to 3, of 1, 1.5, 3, 4, 9.
        Assert.Equal(4, values(74))
        Assert.Equal(1, values(200))
        Assert.Equal(1, window.TabControl1.SelectedIndex)
        Assert.Equal(201, window.Chart1.Series(0).Points.Count)
    End Sub

End Class
