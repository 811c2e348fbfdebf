''' <summary>
''' The folder walker and the page readers against the Google Drive stand-in.
''' </summary>
Public Class StandInTests
    <Fact>
    Sub SecondFolderRun_ListsRootFilesAndRecordsItsSubfolder()
        Dim standIn = Share("a.txt", "Notes.gdoc", "b c.pdf", "Sub/x.txt")
        Dim f = OpenForm1()
        f.SecondFolderRun("", "", DriveStandIn.IdOf(""))
        f.updatelist()
        Dim rows = List(f)
        Assert.Equal({"Root\a.txt", "Root\b c.pdf", "Root\Notes"}, Column(rows, 0))
        Assert.Equal({"a.txt", "b c.pdf", "Notes"}, Column(rows, 1))
        Assert.Equal({"https://drive.google.com/uc?id=" & DriveStandIn.IdOf("/a.txt") & "&export=download",
                      "https://drive.google.com/uc?id=" & DriveStandIn.IdOf("/b c.pdf") & "&export=download",
                      "https://docs.google.com/document/d/" & DriveStandIn.IdOf("/Notes.gdoc") & "/export?format=docx"}, Column(rows, 2))
        Dim folders = CType(f.DataGridView2.DataSource, DataTable)
        ' Subfolders are not walked here. Each is only recorded, with its folders/ link and
        ' without the ?usp=sharing query.
        Assert.Contains("Root\Sub", Column(folders, 0))
        Assert.Contains("https://drive.google.com/drive/folders/" & DriveStandIn.IdOf("/Sub"), Column(folders, 1))
        f.Close()
    End Sub
End Class
