''' <summary>
''' What the list offers once filled: copy, clear, export, the grid's menu, download.
''' </summary>
Public Class ListTests
    Private ReadOnly standIn As DriveStandIn = Share("a.txt", "b.txt", "Sub/c.txt")
    Private ReadOnly f As GDriveLinker.Form1 = OpenForm1()

    Sub New()
        ' The root folder link walks a.txt, b.txt and Sub/c.txt into three rows, and the file link
        ' adds a fourth. Every test therefore starts with four rows, at Rows index 0 to 3.
        Paste(f, Link(standIn, ""))
        Paste(f, Link(standIn, "/a.txt"))
    End Sub

    Private Function Lines() As String()
        ' Lines gives the form a row is expected to take when copied or exported: its three cells
        ' joined by tabs. Whole lists join these lines with CRLF.
        Return List(f).Rows.Cast(Of DataRow).Select(Function(row) String.Join(vbTab, row.ItemArray)).ToArray()
    End Function

    <Fact>
    Sub CopyHandlers_PutLinkListCellRowAndAllOnTheClipboard()
        f.Button2.PerformClick()
        Assert.Equal(f.TextBox2.Text, Clipboard.GetText())
        f.Button7.PerformClick()
        Assert.Equal(String.Join(vbCrLf, Column(List(f), 2)), Clipboard.GetText())
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(1)
        f.CopyToolStripMenuItem1.PerformClick()
        Assert.Equal(List(f).Rows(1)(1), Clipboard.GetText())
        f.CopyRowToolStripMenuItem.PerformClick()
        Assert.Equal(Lines()(1), Clipboard.GetText())
        f.CopyAllToolStripMenuItem.PerformClick()
        Assert.Equal(String.Join(vbCrLf, Lines()), Clipboard.GetText())
        f.Close()
    End Sub

    <Fact>
    Sub Clear_EmptiesTheLinkBoxesAndClearList_EmptiesTheList()
        ' Button4 clears only the link boxes, so the four rows stay. The next paste fills TextBox1
        ' again, and ClearList must leave that text alone.
        f.Button4.PerformClick()
        Assert.Equal("", f.TextBox1.Text & f.TextBox2.Text)
        Assert.False(f.TextBox2.Visible Or f.Button2.Visible)
        Assert.Equal(4, List(f).Rows.Count)
        Paste(f, Link(standIn, "/b.txt"))
        f.ClearListToolStripMenuItem.PerformClick()
        Assert.Equal(0, List(f).Rows.Count)
        Assert.Equal(0, CType(f.DataGridView2.DataSource, DataTable).Rows.Count)
        Assert.Equal(0, f.TreeView1.Nodes.Count)
        Assert.False(f.Button9.Enabled)
        Assert.Equal(Link(standIn, "/b.txt"), f.TextBox1.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Export_WritesTheListTheRowAndTheCellToTheChosenFile()
        Dim folder = Path.Combine(Root, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' AnswerDialog is armed before the click because the save dialog is modal and blocks
        ' PerformClick. Its timer ticks inside the dialog's message loop, types the path and
        ' presses OK.
        AnswerDialog(Path.Combine(folder, "list.txt"))
        f.Button6.PerformClick()
        Assert.Equal(String.Join(vbCrLf, Lines()), File.ReadAllText(Path.Combine(folder, "list.txt")))
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(2).Cells(2)
        AnswerDialog(Path.Combine(folder, "row.txt"))
        f.ExportRowToolStripMenuItem.PerformClick()
        Assert.Equal(Lines()(2), File.ReadAllText(Path.Combine(folder, "row.txt")))
        AnswerDialog(Path.Combine(folder, "cell.txt"))
        f.ExportToolStripMenuItem.PerformClick()
        Assert.Equal(List(f).Rows(2)(2), File.ReadAllText(Path.Combine(folder, "cell.txt")))
        f.Close()
    End Sub

    <Fact>
    Sub GridMenu_OpensOnlyOnAListWithRows()
        f.ContextMenuStrip1.Show(f.DataGridView1, New Drawing.Point(5, 5))
        Assert.True(f.ContextMenuStrip1.Visible)
        f.ContextMenuStrip1.Close()
        f.ClearListToolStripMenuItem.PerformClick()
        f.ContextMenuStrip1.Show(f.DataGridView1, New Drawing.Point(5, 5))
        Assert.False(f.ContextMenuStrip1.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub SpeedItem_SetsDownloadSpeedAndUnchecksTheRest()
        f.SecondToolStripMenuItem3.PerformClick()
        Assert.Equal(5000, f.downloadspeed)
        Assert.Equal({f.SecondToolStripMenuItem3}, f.DownloadSpeedLimitToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) i.Checked).ToArray())
        f.Close()
    End Sub

    <Fact>
    Sub DownloadList_WritesEachFileAtItsPathAndSkipsLockedRows()
        ' These file links become rows 4 and 5, and row 5 is expected to be locked. A file link's
        ' row has the bare name as its path, so a c.txt at the top of the chosen folder would mean
        ' the locked row was downloaded.
        Paste(f, Link(standIn, "/b.txt"))
        Paste(f, Link(standIn, "/Sub/c.txt"))
        f.SecondToolStripMenuItem.PerformClick()
        Dim folder = Path.Combine(Root, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AnswerDialog(folder)
        f.Button9.PerformClick()
        ' Each file holds its own relative path as text (see Share), so reading "Sub/c.txt" back
        ' shows that the walked row was saved under its Root\Sub path.
        Assert.Equal("a.txt", File.ReadAllText(Path.Combine(folder, "Root", "a.txt")))
        Assert.Equal("Sub/c.txt", File.ReadAllText(Path.Combine(folder, "Root", "Sub", "c.txt")))
        Assert.Equal("Please Purchase to Unlock", List(f).Rows(5)(2))
        Assert.False(File.Exists(Path.Combine(folder, "c.txt")))
        Assert.Equal(f.ProgressBar1.Maximum, f.ProgressBar1.Value)
        f.Close()
    End Sub

    <Fact>
    Sub ClosingTheForm_EndsADownloadUnderWay()
        f.SecondsToolStripMenuItem.PerformClick()
        Dim folder = Path.Combine(Root, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AnswerDialog(folder)
        ' The closer starts before the click, so its 1.5 s include the time the folder dialog is
        ' open. The click is expected to return within 10 s, once closing ends the run, with only
        ' one file written.
        Dim closer As New Timer With {.Interval = 1500}
        AddHandler closer.Tick, Sub()
                                    closer.Dispose()
                                    f.Close()
                                End Sub
        closer.Start()
        Dim started = Now
        f.Button9.PerformClick()
        Assert.True((Now - started).TotalSeconds < 10)
        Assert.True(f.IsDisposed)
        Assert.Single(Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
    End Sub
End Class
