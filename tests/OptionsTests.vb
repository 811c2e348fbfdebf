''' <summary>
''' The Options and Help menus and Close.
''' </summary>
Public Class OptionsTests
    Private ReadOnly standIn As DriveStandIn = Share("a.txt", "Doc.gdoc", "Sheet.gsheet", "Slides.gslides")
    Private ReadOnly f As GDriveLinker.Form1 = OpenForm1()

    <Fact>
    Sub ChosenTypes_GiveTheirExportLinksAndStayTheOnlyChecked()
        ' One choice is made in each type group. The expected links show the two export forms:
        ' /export?format=odt and csv for the document and spreadsheet, and /export/pdf for the
        ' presentation.
        f.OdtToolStripMenuItem.PerformClick()
        f.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.PerformClick()
        f.PDFDocumentpdfToolStripMenuItem2.PerformClick()
        Paste(f, Link(standIn, "/Doc.gdoc"))
        Assert.Equal("https://docs.google.com/document/d/" & DriveStandIn.IdOf("/Doc.gdoc") & "/export?format=odt", f.TextBox2.Text)
        Paste(f, Link(standIn, "/Sheet.gsheet"))
        Assert.Equal("https://docs.google.com/spreadsheets/d/" & DriveStandIn.IdOf("/Sheet.gsheet") & "/export?format=csv", f.TextBox2.Text)
        Paste(f, Link(standIn, "/Slides.gslides"))
        Assert.Equal("https://docs.google.com/presentation/d/" & DriveStandIn.IdOf("/Slides.gslides") & "/export/pdf", f.TextBox2.Text)
        For Each group In {f.DocumentTypeToolStripMenuItem, f.SpreadsheetTypeToolStripMenuItem, f.PresentationTypeToolStripMenuItem}
            Assert.Single(group.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) i.Checked))
        Next
        Assert.True(f.OdtToolStripMenuItem.Checked)
        f.Close()
    End Sub

    <Fact>
    Sub OnlineModeOff_ShowsOfflineAndAddsPastedLinksAsUnknown()
        Assert.Equal("ONLINE", f.Label4.Text)
        f.OfflineModeToolStripMenuItem.PerformClick()
        Assert.Equal("OFFLINE", f.Label4.Text)
        Paste(f, Link(standIn, "/a.txt"))
        ' Offline, no page is read, so Path and Name are Unknown while the third cell is still
        ' whatever TextBox2 shows.
        Assert.Equal({"Unknown", "Unknown", f.TextBox2.Text}, List(f).Rows(0).ItemArray.Cast(Of String).ToArray())
        f.Close()
    End Sub

    <Fact>
    Sub GoogleDocsOff_AWalkedDocumentGetsNoExportRow()
        ' This click is expected to turn Google Docs off. Walking Root then keeps only a.txt and
        ' drops all three Google-type items.
        f.EnableGoogleDocsToolStripMenuItem.PerformClick()
        Paste(f, Link(standIn, ""))
        Assert.Equal({"Root\a.txt"}, Column(List(f), 0))
        f.Close()
    End Sub

    <Fact>
    Sub About_ShowsForm2()
        f.AboutToolStripMenuItem1.PerformClick()
        Dim about = Application.OpenForms.OfType(Of GDriveLinker.Form2).Single()
        Assert.True(about.Visible)
        about.Close()
        f.Close()
    End Sub

    <Fact>
    Sub Activation_LeavesTheTrialInForce()
        ' AnswerDialog is armed with no path, so it closes whatever other modal dialog activation
        ' opens. The trial stays on, and row TrialLimit, the first past the limit, is locked.
        AnswerDialog()
        f.ActivationToolStripMenuItem1.PerformClick()
        For i = 0 To f.TrialLimit
            f.DTaddList("p", "n", "link")
        Next
        Assert.Equal("Please Purchase to Unlock", List(f).Rows(f.TrialLimit)(2))
        f.Close()
    End Sub

    <Fact>
    Sub Close_ClosesTheForm()
        f.CloseToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
