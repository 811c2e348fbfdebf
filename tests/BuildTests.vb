''' <summary>
''' Building and starting: Form1 as the program starts it, CheckForInternet, clearlst.
''' </summary>
Public Class BuildTests
    <Fact>
    Sub Load_BindsGridsAttachesMenuAndShowsTitleAndTrialItem()
        Share("a.txt")
        Dim f = OpenForm1()
        Assert.Equal({"Path", "Name", "Direct Link"}, f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
        Assert.Equal(2, f.DataGridView2.Columns.Count)
        Assert.Same(f.ContextMenuStrip1, f.DataGridView1.ContextMenuStrip)
        Assert.Equal("G-Drive Linker 4.0.0.13", f.Text)
        Assert.True(f.ActivationToolStripMenuItem.Available)
        Assert.Equal("ONLINE", f.Label4.Text)
        Assert.Equal("", f.Label3.Text & f.Label5.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Clearlst_EmptiesTheListButKeepsTheTrialCount()
        Dim f = OpenForm1()
        ' Exactly TrialLimit rows are added, so the row added after clearlst is the first past the
        ' limit; it must come back locked even though the table and tree are empty.
        For i = 1 To f.TrialLimit
            f.DTaddList("p" & i, "n" & i, "link" & i)
        Next
        f.updatelist()
        Assert.Equal(f.TrialLimit, f.TreeView1.Nodes.Count)
        f.clearlst()
        Assert.Equal(0, List(f).Rows.Count)
        Assert.Equal(0, f.TreeView1.Nodes.Count)
        f.DTaddList("p", "n", "link")
        Assert.Equal("Please Purchase to Unlock", List(f).Rows(0)(2))
        f.Close()
    End Sub
End Class
