''' <summary>
''' The Paste button: file, Google file and folder links, and what is not a link.
''' </summary>
Public Class PasteTests
    <Fact>
    Sub FileLink_GivesDirectLinkAndARowNamedFromItsPage_AddToListAddsItAgain()
        Dim standIn = Share("photo.jpg")
        Dim f = OpenForm1()
        Paste(f, Link(standIn, "/photo.jpg"))
        Dim direct = "https://drive.google.com/uc?id=" & DriveStandIn.IdOf("/photo.jpg") & "&export=download"
        Assert.Equal(direct, f.TextBox2.Text)
        Assert.True(f.TextBox2.Visible And f.Label2.Visible And f.Button2.Visible And f.Button3.Enabled)
        Assert.Equal("", f.Label3.Text)
        Assert.Equal({"photo.jpg", "photo.jpg", direct}, List(f).Rows(0).ItemArray.Cast(Of String).ToArray())
        Assert.Equal({direct}, Shown(f.DataGridView1, 2))
        ' Button8 is expected to append the current link's row again, as a duplicate, to both the
        ' table and the grid.
        f.Button8.PerformClick()
        Assert.Equal({direct, direct}, Column(List(f), 2))
        Assert.Equal({direct, direct}, Shown(f.DataGridView1, 2))
        f.Close()
    End Sub

    <Fact>
    Sub OpenIdLink_IsAFileLink()
        Dim standIn = Share("a.txt")
        Dim f = OpenForm1()
        ' An open?id= link counts as a file link. Its resourcekey query value is expected to be
        ' kept separately in ResourceKey.
        Paste(f, "https://drive.google.com/open?id=" & DriveStandIn.IdOf("/a.txt") & "&resourcekey=0-k")
        Assert.Equal("https://drive.google.com/uc?id=" & DriveStandIn.IdOf("/a.txt") & "&export=download", f.TextBox2.Text)
        Assert.Equal("0-k", f.ResourceKey)
        Assert.Equal({"a.txt"}, Column(List(f), 1))
        f.Close()
    End Sub

    <Fact>
    Sub DocumentLink_GivesExportLinkAndARowNamedFromItsPage()
        Dim standIn = Share("Plan.gdoc")
        Dim f = OpenForm1()
        Paste(f, Link(standIn, "/Plan.gdoc"))
        ' The document page's og:title carries the name without .gdoc, giving "Plan". On a fresh
        ' form, docx is the export format.
        Dim direct = "https://docs.google.com/document/d/" & DriveStandIn.IdOf("/Plan.gdoc") & "/export?format=docx"
        Assert.Equal(direct, f.TextBox2.Text)
        Assert.Equal({"Plan", "Plan", direct}, List(f).Rows(0).ItemArray.Cast(Of String).ToArray())
        f.Close()
    End Sub

    <Fact>
    Sub FolderLink_WalksEveryLevelAndFillsGridsAndTree_KeepingNonAsciiNames()
        ' The folder page sends non-ASCII names as plain UTF-8; only quote, apostrophe, ampersand
        ' and angle brackets become \xNN. So ô and é must survive the parse.
        Dim standIn = Share("tôp.txt", "Sub/s1.txt", "Sub/s2.txt", "Sub/s3.txt", "Sub/Déep/d1.txt")
        Dim f = OpenForm1()
        Paste(f, Link(standIn, ""))
        ' Sorting by length and then by text makes the check independent of walk order; for
        ' example, "Root\tôp.txt" (12 characters) comes first.
        Assert.Equal({"Root\tôp.txt", "Root\Sub\s1.txt", "Root\Sub\s2.txt", "Root\Sub\s3.txt", "Root\Sub\Déep\d1.txt"},
                     Column(List(f), 0).OrderBy(Function(p) p.Length).ThenBy(Function(p) p).ToArray())
        Assert.Contains("https://drive.google.com/uc?id=" & DriveStandIn.IdOf("/Sub/Déep/d1.txt") & "&export=download", Column(List(f), 2))
        Dim folders = Shown(f.DataGridView2, 0)
        Assert.Contains("Root\Sub", folders)
        Assert.Contains("Root\Sub\Déep", folders)
        Assert.Equal("tôp.txt", f.TreeView1.Nodes("Root").Nodes("tôp.txt").Text)
        Assert.NotNull(f.TreeView1.Nodes("Root").Nodes("Sub").Nodes("Déep").Nodes("d1.txt"))
        Assert.True(f.Button9.Enabled)
        Assert.False(Application.OpenForms.OfType(Of GDriveLinker.Form3).Any())
        f.Close()
    End Sub

    <Fact>
    Sub FolderOfMoreThanTrialLimitFiles_LocksTheRowsPastIt()
        ' Seven files are more than the trial limit, so every row past TrialLimit is expected to
        ' hold the lock text instead of a link.
        Dim standIn = Share("1.txt", "2.txt", "3.txt", "4.txt", "5.txt", "6.txt", "7.txt")
        Dim f = OpenForm1()
        Paste(f, Link(standIn, ""))
        Dim links = Column(List(f), 2)
        Assert.Equal(7, links.Length)
        Assert.All(links.Take(f.TrialLimit), Sub(l) Assert.StartsWith("https://drive.google.com/uc?id=", l))
        Assert.All(links.Skip(f.TrialLimit), Sub(l) Assert.Equal("Please Purchase to Unlock", l))
        f.Close()
    End Sub

    <Theory>
    <InlineData("https://example.com/file/d/abc/view")>
    <InlineData("")>
    Sub NotALink_SaysSoAndAddsNothing(text As String)
        Share("a.txt")
        Dim f = OpenForm1()
        Paste(f, text)
        Assert.Equal("Link is not valid.", f.Label3.Text)
        Assert.Equal(0, List(f).Rows.Count)
        Assert.False(f.TextBox2.Visible)
        f.Close()
    End Sub
End Class
