<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a shared folder they make, served by the Google Drive stand-in; Form1
''' opened as the program opens it; the Paste button; and an answer to a modal dialog.
''' </summary>
Module Helpers
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "gdl-tests")

    ''' <summary>
    ''' Makes a folder named Root holding the given relative paths (a trailing "/" makes a
    ''' folder), each file holding its own path, and serves it.
    ''' </summary>
    Function Share(ParamArray items() As String) As DriveStandIn
        Dim folder As String = Path.Combine(Root, Guid.NewGuid().ToString("N"), "Root")
        Directory.CreateDirectory(folder)
        For Each item In items
            Dim full As String = Path.Combine(folder, item)
            Directory.CreateDirectory(Path.GetDirectoryName(full))
            If Not item.EndsWith("/") Then File.WriteAllText(full, item)
        Next
        WebRequest.RegisterPrefix("https://drive.google.com", New RedirectCreator)
        WebRequest.RegisterPrefix("https://docs.google.com", New RedirectCreator)
        Return New DriveStandIn(folder)
    End Function

    ''' <summary>
    ''' The share link of an item, by its path under Root: "" is Root itself, "/a.txt" a file in it.
    ''' </summary>
    Function Link(standIn As DriveStandIn, item As String) As String
        Return standIn.ShareLink(DriveStandIn.IdOf(item))
    End Function

    Function OpenForm1() As GDriveLinker.Form1
        Dim f As New GDriveLinker.Form1
        f.Show()
        Return f
    End Function

    Sub Paste(f As GDriveLinker.Form1, text As String)
        If text = "" Then Clipboard.Clear() Else Clipboard.SetText(text)
        f.Button1.PerformClick()
    End Sub

    Function List(f As GDriveLinker.Form1) As DataTable
        Return CType(f.DataGridView1.DataSource, DataTable)
    End Function

    Function Column(table As DataTable, index As Integer) As String()
        Return table.Rows.Cast(Of DataRow).Select(Function(row) row(index).ToString).ToArray()
    End Function

    Function Shown(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(index).Value)).ToArray()
    End Function

    Private Function Member(owner As Object, type As Type, name As String) As Object
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>
    ''' Answers the next modal dialog: a file dialog chooses path and presses its OK button, a
    ''' folder dialog chooses the folder path, a message box is closed (No).
    ''' </summary>
    Sub AnswerDialog(Optional path As String = Nothing)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(form) form.Modal)
                If dialog Is Nothing Then Return
                timer.Dispose()
                Dim owner As Object = dialog.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog)
                If TypeOf owner Is FileDialog Then
                    CType(Member(owner, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = path
                    CType(Member(owner, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
                ElseIf TypeOf owner Is FolderBrowserDialog Then
                    CType(owner, FolderBrowserDialog).SelectedPath = path
                    CType(Member(owner, GetType(FolderBrowserDialog), "okButton"), Button).PerformClick()
                Else
                    dialog.Close()
                End If
            End Sub
        timer.Start()
    End Sub
End Module
