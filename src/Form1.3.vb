' Turns publicly shared Google Drive folder and file links into direct download links, kept as
' rows of the table dt, and then shows, copies, exports or downloads them. Button1_Click sorts a
' pasted link. A folder link starts BackgroundWorker1, whose DoWork calls SecondFolderRun on the
' top folder and then thirdFolderRun on each queued subfolder, level by level, while the UI thread
' waits on bgw_complete. Both walkers fetch the folder's HTML page, cut names and IDs out of it by
' string offsets, and pass each kept entry to DTaddList. CompleteLSTFolders and CompleteLSTIDS are
' parallel lists that survive across levels, and updatelist turns them into dtF rows. Menu
' handlers set the export formats, the download pause and the mode flags that the walkers and the
' downloader read.
Imports System.ServiceModel.Syndication
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Security.AccessControl


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scans one subfolder page and lists its entries under parentPath &amp; folderTitle. Files and
    ''' recognised documents become dt rows through DTaddList. Other entries are treated as
    ''' subfolders and queued in lstFILES, lstFOLDERS and lstIDS for DoWork's next level. A failed
    ''' request or read is swallowed by the outer Catch, which leaves those three lists empty.
    ''' </summary>
    Public Sub thirdFolderRun(parentPath As String, Folder_Name As String, Folder_ID As String)

        Try

        ' Cleared before the fetch. When the request fails, DoWork's AddRange after this call then
        ' adds nothing, rather than the previous folder's queue.
        lstFILES.Clear()
        lstFOLDERS.Clear()
        lstIDS.Clear()

        Dim delimiter As String = ""
        Dim Folder_NAME_OF_FILE As String = ""
        Dim ID_OF_FILE As String = ""
        Dim FilesinFolder As Long = 0
        Dim folderTitle As String = ""
        Dim ptr As Long

        Dim fileKeep As Boolean = True

        ' Every later offset assumes the markup of the page this link returns for a folder shared
        ' with anyone who has the link.
        Dim folderUrl As String = "https://drive.google.com/open?id=" & Folder_ID

        Dim objhttpReqAS As HttpWebRequest = WebRequest.Create(folderUrl)
        Dim objhttpRespAS As HttpWebResponse = objhttpReqAS.GetResponse()
        ' ReadToEnd loads the whole page into sourceAS whatever the buffer size, so this only sets
        ' the StreamReader's minimum buffer.
        Dim buffer As Int32 = 40000000

        Dim objreadstreamAS As StreamReader
        objreadstreamAS = New StreamReader(objhttpRespAS.GetResponseStream, System.Text.Encoding.UTF8, False, buffer)
        Dim sourceAS As String

        sourceAS = objreadstreamAS.ReadToEnd
        objreadstreamAS.Close()
        objhttpRespAS.Close()

        ' Each occurrence of Folder_ID in the page, counted by CountMatches as a regex match, is
        ' one pass of the entry loop below.
        FilesinFolder = CountMatches(sourceAS, Folder_ID)
        Dim sourceRemaining As String = sourceAS

        Try
            ' Mid is 1-based and IndexOf is 0-based, so IndexOf("<title>") + 8 is the first
            ' character after the seven-character tag. The length drops the tag plus 15 more
            ' characters before </title>. Example: "<title>" at index 100 and "</title>" at 130
            ' give start 108 and length 8. A page with neither tag gives a negative length, Mid
            ' throws, and the sharing message is shown.
            folderTitle = Mid(sourceAS, sourceAS.IndexOf("<title>") + 8, sourceAS.IndexOf("</title>") - sourceAS.IndexOf("<title>") - 22)
            ' Only this walker turns &amp; back into & in the folder title. SecondFolderRun keeps
            ' it as written.
            folderTitle = Replace(folderTitle, "&amp;", "&")
        Catch ex As Exception
            ' Handle errors here.
            MsgBox("Error - Folder must first be shareable to 'Anyone who has a link.'")
            ' This Return leaves the method before thirdwave_complete is set, unlike a failure
            ' caught by the outer Catch.
            Return
        End Try

        ' In VB this literal is the four characters backslash, x, 2, 2, not a quote. The page
        ' writes quotes that way, and the name clean-up below maps \x22 back to a quote.
        ptr = sourceRemaining.IndexOf("\x22" & Folder_ID)
        ' The cut starts Len(Folder_ID) - 1 characters into the match and keeps only the last five
        ' characters of the ID, so the same match is not found again. Example: a match at index 50
        ' with a 10-character ID leaves text from index 59. If there is no match, ptr is -1.
        sourceRemaining = Mid(sourceRemaining, ptr + Len(Folder_ID), Len(sourceRemaining))

        ' Each pass parses the entry after the next match. sourceRemaining moves past that match
        ' only at the end of the Try, so a pass that throws earlier leaves sourceRemaining
        ' unchanged for the next pass.
        For entry As Long = 0 To FilesinFolder - 1
            ptr = sourceRemaining.IndexOf("\x22" & Folder_ID)

            ' Only the first pass sets delimiter, and it ends as "x22", so every "\" & delimiter
            ' search below looks for the four-character \x22 marker.
            If delimiter = "" Then
                delimiter = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) + ptr - 2, 3)
                delimiter = "x22"
            End If
            Dim returnvalue As String = sourceRemaining
            Dim n As Long = 0
            ' Each cut starts just past a found marker: 0-based n, plus 3 for Len(delimiter), plus
            ' 2 gives the 1-based place after the four characters. Example: a marker at index 5
            ' fills 5 to 8, and Mid starts at 10, which is index 9. Two cuts skip two markers.
            n = returnvalue.IndexOf("\" & delimiter)
            returnvalue = Mid(returnvalue, n + Len(delimiter) + 2, Len(returnvalue))
            n = returnvalue.IndexOf("\" & delimiter)
            returnvalue = Mid(returnvalue, n + Len(delimiter) + 2, Len(returnvalue))

            ' n now ends the name: the name is the text between the second and third marker after
            ' the match.
            n = returnvalue.IndexOf("\" & delimiter)


            Try
                ' With no third marker, n is -1, Mid throws on the negative length, and the
                ' per-entry Catch skips the entry.
                Folder_NAME_OF_FILE = Mid(returnvalue, 1, n)
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0026", "&")

                ' A name counts as a file only if its last dot is at most five characters from the
                ' end. lastDot is 0-based: "a.pdf" gives 5 - 1 = 4 and is kept, "x.jpeg" gives 5
                ' and is kept, and "notes.backup" gives 12 - 5 = 7 and goes to the subfolder
                ' branch, as does any name without a dot.
                Dim lastDot As Long = Folder_NAME_OF_FILE.LastIndexOf(".")
                If lastDot < 0 Then
                    fileKeep = False
                Else

                    If Len(Folder_NAME_OF_FILE) - lastDot > 5 Then
                        fileKeep = False
                    Else
                        fileKeep = True
                    End If

                End If

                ' Five characters at 1-based position n + 39 are compared with the three prefixes
                ' below. The offset is counted from the third marker, so it is only valid while
                ' that marker layout holds.
                Dim fileordoc As String = Mid(returnvalue, 2 + n + 37, 5)
                Dim IsDocument As Boolean = False
                Dim IsSheets As Boolean = False
                Dim IsPresentation As Boolean = False

                ' Only when GoogleDocsEnabled is set do document, spreadsheet and presentation
                ' entries override fileKeep. Otherwise the extension test alone decides.
                If GoogleDocsEnabled = True Then
                    If fileordoc = "docum" Then
                        IsDocument = True
                        fileKeep = True
                    ElseIf fileordoc = "sprea" Then
                        IsSheets = True
                        fileKeep = True
                    ElseIf fileordoc = "prese" Then
                        IsPresentation = True
                        fileKeep = True
                    End If
                End If

                Dim delimiterIndex As Long = 0
                ' sourceRemaining is always a suffix of sourceAS, so Len(sourceAS) -
                ' Len(sourceRemaining) is its 0-based start within sourceAS. The ID search begins
                ' Len(Folder_ID) × DistanceToLook characters before that point. If that falls
                ' before the page start, Mid throws and the entry is skipped.
                Dim idText As String = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) - Len(Folder_ID) * DistanceToLook, Len(sourceAS))
                ID_OF_FILE = ""
                ' Cuts past the next marker and takes the text up to the following one, again and
                ' again. The first span longer than 20 characters without a slash becomes the
                ' entry's ID. idText shrinks by at least four characters each pass, so the search
                ' ends: when no marker is left, IndexOf gives -1, Mid throws, and the entry is
                ' skipped.
                Do Until Len(ID_OF_FILE) > 20
                    delimiterIndex = idText.IndexOf("\" & delimiter)
                    idText = Mid(idText, delimiterIndex + Len(delimiter) + 2, Len(idText))
                    ' returnvalue is used only for its length. That length is the index of the
                    ' next marker unless fewer characters follow position 4, so ID_OF_FILE is the
                    ' text before the next marker. Example: idText "abc\x22…" gives index 3 and ID
                    ' "abc".
                    returnvalue = Mid(idText, 4, idText.IndexOf("\" & delimiter))
                    ID_OF_FILE = Mid(idText, 1, Len(returnvalue))

                    ' Clearing the ID keeps the length test failing, so the loop moves to the next
                    ' span. This also keeps separators out of the IDs used in paths and URLs.
                    If ID_OF_FILE.Contains("/") Or ID_OF_FILE.Contains("\") Then
                        ID_OF_FILE = ""
                    End If

                Loop

                ' The name as cut from the page, before decoding. The subfolder branch tests this
                ' form for slashes and commas.
                Dim rawName As String = Folder_NAME_OF_FILE
                ' The escapes are replaced one after another. No replacement yields a backslash,
                ' so no line can create a new escape for a later line to decode.
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("&amp;", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x27", "'")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x20", " ")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x21", "!")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x22", """")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x23", "#")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x24", "$")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x25", "%")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x26", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x28", "(")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x29", ")")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2A", "*")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2B", "+")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2C", ",")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2D", "-")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2E", ".")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3A", ":")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3B", ";")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3C", "<")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3D", "=")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3E", ">")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3F", "?")

                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0027", "'")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0020", " ")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0021", "!")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0022", """")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0023", "#")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0024", "$")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0025", "%")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0026", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0028", "(")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0029", ")")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002A", "*")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002B", "+")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002C", ",")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002D", "-")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002E", ".")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003A", ":")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003B", ";")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003C", "<")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003D", "=")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003E", ">")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003F", "?")
                ' Moves past this entry's match, as before the loop, so the next pass's IndexOf
                ' finds the following entry.
                sourceRemaining = Mid(sourceRemaining, ptr + Len(Folder_ID), Len(sourceRemaining))

                'This is where you check if it is a file or a folder. If it is a file, add to the listbox and append to text file.

                If fileKeep = True Then
                    ' Plain files get a uc?id=…&export=download link. The three document kinds get
                    ' an export link in the format chosen in the menus.
                    If IsDocument = False And IsSheets = False And IsPresentation = False Then
                        DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, "https://drive.google.com/uc?id=" & ID_OF_FILE & "&export=download")
                    Else

                        If IsDocument = True Then

                            ' The format comes from DocFileType. If DocFileType is "copy", the
                            ' link becomes the document's /copy page instead of an export with
                            ' format=copy.
                            Dim downloadurl As String = "https://docs.google.com/document/d/" & ID_OF_FILE & "/export?format=" & DocFileType

                            If DocFileType = "copy" Then

                                downloadurl = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & DocFileType

                            End If

                            DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl)
                        ElseIf IsSheets = True Then
                            ' Spreadsheets follow the same pattern, with SheetsFileType.
                            Dim downloadurl2 As String = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/export?format=" & SheetsFileType

                            If SheetsFileType = "copy" Then

                                downloadurl2 = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/" & SheetsFileType

                            End If

                            DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl2)
                        ElseIf IsPresentation = True Then
                            ' Presentations put the format in the path (/export/pptx) rather than
                            ' in the ?format= query used for documents and spreadsheets.
                            Dim downloadurl3 As String = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/export/" & PresentationFileType

                            If PresentationFileType = "copy" Then

                                downloadurl3 = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/" & PresentationFileType

                            End If

                            DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl3)
                        End If
                    End If

                    ' These blocks record the folder being scanned, not the file, keyed by
                    ' parentPath & folderTitle. Every Add to CompleteLSTIDS here is paired with
                    ' one to CompleteLSTFolders, which keeps the two lists parallel for
                    ' updatelist.
                    Dim knownFolder As Boolean = False

                    For index As Long = 0 To CompleteLSTFolders.Count - 1
                        ' A linear scan, so each entry costs time in proportion to the number of
                        ' folders recorded so far.
                        If parentPath & folderTitle = CompleteLSTFolders(index) Then
                            knownFolder = True
                            Exit For
                        End If
                    Next

                    If knownFolder = False Then
                        ' A refused folder is only left out of the complete lists. Its file was
                        ' already added to dt above.
                        If Folder_ID.Contains("/") = True Or folderTitle.Contains("/") Or Folder_ID.Contains("\") Or folderTitle.Contains(",") Or Folder_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(Folder_ID)
                            CompleteLSTFolders.Add(parentPath & folderTitle)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If

                    ' This block adds only when the path was known but the ID was not. When the
                    ' block above just added Folder_ID, it is found here.
                    Dim oldfolder As Boolean = False
                    For q As Long = 0 To CompleteLSTIDS.Count - 1
                        If Folder_ID = CompleteLSTIDS(q) Then
                            oldfolder = True
                            Exit For
                        End If
                    Next
                    If oldfolder = False Then
                        If Folder_ID.Contains("/") = True Or folderTitle.Contains("/") Or Folder_ID.Contains("\") Or folderTitle.Contains(",") Or Folder_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(Folder_ID)
                            CompleteLSTFolders.Add(parentPath & folderTitle)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If
                Else
                    ' This scan does not stop at a match. Because lstIDS was cleared at the start,
                    ' it only stops the same subfolder from being queued twice in this call.
                    Dim knownID As Boolean = False
                    For index As Long = 0 To lstIDS.Count - 1
                        If lstIDS(index) = ID_OF_FILE Then
                            knownID = True
                        End If
                    Next
                    If knownID = False Then
                        ' The queued path becomes the next level's parentPath. Example: parentPath
                        ' "Top\" with folderTitle "Photos" queues "Top\Photos\", so that
                        ' subfolder's files appear under "Top\Photos\<its title>\<name>".
                        lstFILES.Add(parentPath & folderTitle & "\")
                        lstFOLDERS.Add(Folder_NAME_OF_FILE)
                        lstIDS.Add(ID_OF_FILE)
                    End If

                    Dim oldfile As Boolean = False
                    For q As Long = 0 To CompleteLSTIDS.Count - 1
                        If ID_OF_FILE = CompleteLSTIDS(q) Then
                            oldfile = True
                            Exit For
                        End If
                    Next
                    ' Folder entries are recorded under their own ID and full path, while the
                    ' blocks above record the parent under Folder_ID.
                    If oldfile = False Then
                        ' A subfolder refused here is still queued above and walked. It only stays
                        ' out of the folder grid.
                        If ID_OF_FILE.Contains("/") = True Or rawName.Contains("/") Or ID_OF_FILE.Contains("\") Or ID_OF_FILE.Contains(",") Or rawName.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(ID_OF_FILE)
                            CompleteLSTFolders.Add(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If

                    End If
                End If

            Catch ex As Exception

            End Try


        Next


        Catch ex As Exception

        End Try

        ' Set after a finished loop or a failure caught by the outer Catch.
        thirdwave_complete = True

    End Sub

    Sub testgoogle()

    End Sub


    ''' <summary>
    ''' Scans the top folder in the same way as thirdFolderRun. Subfolders are queued in lstFILES2,
    ''' lstFOLDERS2 and lstIDS2, which DoWork reads as the first level. The title keeps &amp;amp;,
    ''' and each ID is taken in a single cut. Ends by setting secondwave_complete, except on the
    ''' sharing-error Return.
    ''' </summary>
    Public Sub SecondFolderRun(parentPath As String, Folder_Name As String, Folder_ID As String)

        ' Cleared before the Try, so even a failed fetch leaves DoWork an empty first level rather
        ' than an earlier walk's queue.
        lstFILES2.Clear()
        lstFOLDERS2.Clear()
        lstIDS2.Clear()

        'Let's be more effecient. Rather than keep checking nested folders and their children, let's populate the results into arrays.


        Try
            Dim delimiter As String = ""
            Dim Folder_NAME_OF_FILE As String = ""
            Dim ID_OF_FILE As String = ""
            Dim FilesinFolder As Long = 0
            Dim folderTitle As String = ""
            Dim ptr As Long
            Dim fileKeep As Boolean = True

            Dim folderUrl As String = "https://drive.google.com/open?id=" & Folder_ID

            Dim objhttpReqAS As HttpWebRequest = WebRequest.Create(folderUrl)
            Dim objhttpRespAS As HttpWebResponse = objhttpReqAS.GetResponse()
            Dim buffer As Int32 = 40000000

            Dim objreadstreamAS As StreamReader
            objreadstreamAS = New StreamReader(objhttpRespAS.GetResponseStream, System.Text.Encoding.UTF8, False, buffer)
            Dim sourceAS As String

            sourceAS = objreadstreamAS.ReadToEnd
            objreadstreamAS.Close()
            objhttpRespAS.Close()

            FilesinFolder = CountMatches(sourceAS, Folder_ID)
            Dim sourceRemaining As String = sourceAS

            Try
                ' Same offsets as in thirdFolderRun. Here &amp; is left in the title, and so in
                ' every path built from it.
                folderTitle = Mid(sourceAS, sourceAS.IndexOf("<title>") + 8, sourceAS.IndexOf("</title>") - sourceAS.IndexOf("<title>") - 22)
            Catch ex As Exception
                ' Handle errors here.
                MsgBox("Error - Folder must first be shareable to 'Anyone who has a link.'")
                Return
            End Try

            ptr = sourceRemaining.IndexOf("\x22" & Folder_ID)
            sourceRemaining = Mid(sourceRemaining, ptr + Len(Folder_ID), Len(sourceRemaining))
            ' The entry parsing below follows thirdFolderRun step for step, except for the ID cut
            ' and the list it queues to.
            For entry As Long = 0 To FilesinFolder - 1
                ptr = sourceRemaining.IndexOf("\x22" & Folder_ID)

                If delimiter = "" Then
                    delimiter = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) + ptr - 2, 3)
                    delimiter = "x22"
                End If
                Dim returnvalue As String = sourceRemaining
                Dim n As Long = 0
                n = returnvalue.IndexOf("\" & delimiter)
                returnvalue = Mid(returnvalue, n + Len(delimiter) + 2, Len(returnvalue))
                n = returnvalue.IndexOf("\" & delimiter)
                returnvalue = Mid(returnvalue, n + Len(delimiter) + 2, Len(returnvalue))

                n = returnvalue.IndexOf("\" & delimiter)

                Try
                    Folder_NAME_OF_FILE = Mid(returnvalue, 1, n)

                    Dim lastDot As Long = Folder_NAME_OF_FILE.LastIndexOf(".")
                    If lastDot < 0 Then
                    fileKeep = False
                Else

                    If Len(Folder_NAME_OF_FILE) - lastDot > 5 Then
                        fileKeep = False
                    Else
                        fileKeep = True
                    End If

                End If

                Dim fileordoc As String = Mid(returnvalue, 2 + n + 37, 5)
                Dim IsDocument As Boolean = False
                Dim IsSheets As Boolean = False
                Dim IsPresentation As Boolean = False

                If GoogleDocsEnabled = True Then
                    If fileordoc = "docum" Then
                        IsDocument = True
                        fileKeep = True
                    ElseIf fileordoc = "sprea" Then
                        IsSheets = True
                        fileKeep = True
                    ElseIf fileordoc = "prese" Then
                        IsPresentation = True
                        fileKeep = True
                    End If
                End If

                Dim delimiterIndex As Long = 0
                ' A single cut: the ID is the text between the first marker after the backed-up
                ' start and the next marker, with none of thirdFolderRun's length or slash tests.
                Dim idText As String = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) - Len(Folder_ID) * DistanceToLook, Len(sourceAS))
                delimiterIndex = idText.IndexOf("\" & delimiter)
                idText = Mid(idText, delimiterIndex + Len(delimiter) + 2, Len(idText))
                returnvalue = Mid(idText, 4, idText.IndexOf("\" & delimiter))
                ID_OF_FILE = Mid(idText, 1, Len(returnvalue))
                ' Moves past this entry's match so the next pass finds the following one.
                sourceRemaining = Mid(sourceRemaining, ptr + Len(Folder_ID), Len(sourceRemaining))

                Dim rawName As String = Folder_NAME_OF_FILE
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("&amp;", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x27", "'")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x20", " ")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x21", "!")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x22", """")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x23", "#")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x24", "$")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x25", "%")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x26", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x28", "(")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x29", ")")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2A", "*")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2B", "+")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2C", ",")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2D", "-")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x2E", ".")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3A", ":")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3B", ";")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3C", "<")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3D", "=")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3E", ">")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\x3F", "?")

                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0027", "'")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0020", " ")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0021", "!")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0022", """")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0023", "#")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0024", "$")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0025", "%")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0026", "&")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0028", "(")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0029", ")")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002A", "*")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002B", "+")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002C", ",")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002D", "-")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u002E", ".")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003A", ":")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003B", ";")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003C", "<")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003D", "=")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003E", ">")
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u003F", "?")

                    ' Same file, document and folder handling as in thirdFolderRun. Only the queue
                    ' for subfolders differs.
                    If fileKeep = True Then
                        If IsDocument = False And IsSheets = False And IsPresentation = False Then
                            DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, "https://drive.google.com/uc?id=" & ID_OF_FILE & "&export=download")
                        Else

                            If IsDocument = True Then
                                Dim downloadurl As String = "https://docs.google.com/document/d/" & ID_OF_FILE & "/export?format=" & DocFileType

                                If DocFileType = "copy" Then

                                    downloadurl = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & DocFileType

                                End If

                                DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl)
                            ElseIf IsSheets = True Then
                                Dim downloadurl2 As String = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/export?format=" & SheetsFileType

                                If SheetsFileType = "copy" Then

                                    downloadurl2 = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/" & SheetsFileType

                                End If

                                DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl2)
                            ElseIf IsPresentation = True Then
                                Dim downloadurl3 As String = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/export/" & PresentationFileType

                                If PresentationFileType = "copy" Then

                                    downloadurl3 = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/" & PresentationFileType

                                End If

                                DTaddList(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl3)
                            End If
                        End If

                        ' Records the top folder itself, keyed by its title alone, since
                        ' parentPath is empty on the top-level call.
                        Dim knownFolder As Boolean = False

                        For index As Long = 0 To CompleteLSTFolders.Count - 1
                            If parentPath & folderTitle = CompleteLSTFolders(index) Then
                                knownFolder = True
                                Exit For
                            End If
                        Next

                        If knownFolder = False Then
                        If Folder_ID.Contains("/") = True Or folderTitle.Contains("/") Or Folder_ID.Contains("\") Or folderTitle.Contains(",") Or Folder_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(Folder_ID)
                            CompleteLSTFolders.Add(parentPath & folderTitle)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If

                        Dim oldfolder As Boolean = False
                        For i = 0 To CompleteLSTIDS.Count - 1
                            If Folder_ID = CompleteLSTIDS(i) Then
                                oldfolder = True
                                Exit For
                            End If
                        Next
                        If oldfolder = False Then
                        If Folder_ID.Contains("/") = True Or folderTitle.Contains("/") Or Folder_ID.Contains("\") Or Folder_ID.Contains(",") Or folderTitle.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(Folder_ID)
                            CompleteLSTFolders.Add(parentPath & folderTitle)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If
                Else
                    ' lstIDS2 was cleared at the top, so only repeats within this folder are
                    ' skipped.
                    Dim knownID As Boolean = False
                    For index As Long = 0 To lstIDS2.Count - 1
                        If lstIDS2(index) = ID_OF_FILE Then
                            knownID = True
                        End If
                    Next
                    If knownID = False Then
                        lstFILES2.Add(parentPath & folderTitle & "\")
                        lstFOLDERS2.Add(Folder_NAME_OF_FILE)
                        lstIDS2.Add(ID_OF_FILE)
                    End If

                    Dim oldfile As Boolean = False
                    For q = 0 To CompleteLSTIDS.Count - 1
                        If ID_OF_FILE = CompleteLSTIDS(q) Then
                            oldfile = True
                            Exit For
                        End If
                    Next
                    If oldfile = False Then
                        If ID_OF_FILE.Contains("/") = True Or rawName.Contains("/") Or ID_OF_FILE.Contains("\") Or ID_OF_FILE.Contains(",") Or rawName.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            ' Recorded under its own ID and full path, so the folder grid lists
                            ' each subfolder found on the first level.
                            CompleteLSTIDS.Add(ID_OF_FILE)
                            CompleteLSTFolders.Add(parentPath & folderTitle & "\" & Folder_NAME_OF_FILE)
                            lstFILES3.Add(parentPath & folderTitle & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If

                    End If
                End If

            Catch ex As Exception

            End Try

            Next

        Catch ex As Exception

        End Try

        ' Set after a finished loop or a caught failure, but not after the sharing-error Return.
        secondwave_complete = True

    End Sub

    ''' <summary>
    ''' pattern is read as a regular expression, not literal text. Example: ("abab", "ab") gives 2.
    ''' An empty pattern matches at every position and gives Len(value) + 1.
    ''' </summary>
    Public Function CountMatches(ByVal value As String, ByVal pattern As String) As Long
        Return Regex.Matches(value, pattern).Count
    End Function

    ''' <summary>
    ''' Appends one dt row (Path, Name, Direct Link) and counts it in FilesAddedDT and FilesAdded.
    ''' Once BobMarlies is True and FilesAddedDT has reached TrialLimit, the link is replaced by the
    ''' notice text, which Button9_Click matches and skips. Example: with a TrialLimit of 20, rows 1
    ''' to 20 keep their links and row 21 gets the notice. clearlst leaves FilesAddedDT as it is.
    ''' </summary>
    Sub DTaddList(ByVal DirectoryF As String, ByVal Name As String, ByVal url As String)

        Dim replacer As String = "Please Purchase to Unlock"

        If BobMarlies = True And FilesAddedDT >= TrialLimit Then
            url = replacer
        End If

        dt.Rows.Add(New Object() {DirectoryF, Name, url})
        FilesAddedDT = FilesAddedDT + 1
        FilesAdded = FilesAdded + 1

    End Sub

    ''' <summary>
    ''' Adds one file or document row. It fetches TextBox1's page for a title, calls DTaddList with
    ''' urlDD as the link, and refreshes the views. An empty TextBox1 returns at once. Offline, an
    ''' Unknown row is added without a request. Online with neither IsFile nor Isdoc set, nothing is
    ''' added, but the views still refresh.
    ''' </summary>
    Sub addtolist_File(ByVal urlDD As String)
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        ' The probe runs again here, so an offline-mode change applies to the next added link.
        CheckForInternet()
        If IsInternet = True Then
            If IsFile = True And Isdoc = False Then
                Try
                Dim objhttpReq As HttpWebRequest = WebRequest.Create(TextBox1.Text)
                Dim objhttpResp As HttpWebResponse = objhttpReq.GetResponse()
                Dim objreadstream As StreamReader
                objreadstream = New StreamReader(objhttpResp.GetResponseStream)
                Dim source As String = objreadstream.ReadToEnd()
                objreadstream.Close()
                objhttpResp.Close()
                ' "'title': '" is 10 characters, so 1-based markerIndex + 11 is the first
                ' character after it, and the title ends at the next single quote. If the marker
                ' is missing, IndexOf gives -1 and reading starts at the tenth character instead
                ' of failing.
                Dim markerIndex As Long = source.IndexOf("'title': '")
                Dim restLength As Long = Len(source) - (markerIndex + 11)
                Dim rest As String = Mid(source, markerIndex + 11, restLength)
                ' If no quote follows, titleEnd is -1, Mid throws on the negative length, and the
                ' Catch reports a connection error.
                Dim titleEnd As Long = rest.IndexOf("'")
                Dim title As String = Mid(rest, 1, titleEnd)
                ' Without a backslash, lastBackslash stays 0 and the whole title becomes the name.
                Dim lastBackslash As Integer = title.LastIndexOf("\")
                If lastBackslash < 0 Then
                    lastBackslash = 0
                End If
                ' Mid is 1-based, so the name starts at the last backslash itself. DTaddList gets
                ' the whole title as the path.
                Dim fileName As String = Mid(title, lastBackslash + 1, title.Length)
                DTaddList(title, fileName, urlDD)
                Catch ex As Exception
                    MsgBox("Error connecting to Google Drive.")
                End Try
            ElseIf Isdoc = True Then
                Try
                Dim objhttpReq As HttpWebRequest = WebRequest.Create(TextBox1.Text)
                Dim objhttpResp As HttpWebResponse = objhttpReq.GetResponse()
                Dim objreadstream As StreamReader
                objreadstream = New StreamReader(objhttpResp.GetResponseStream)
                Dim source As String = objreadstream.ReadToEnd()
                objreadstream.Close()
                objhttpResp.Close()
                ' "content=" is 8 characters, so markerIndex + 10 also skips the opening quote,
                ' and the value ends at the next double quote. Example: content="My Notes" gives
                ' My Notes.
                Dim markerIndex As Long = source.IndexOf("content=")
                Dim restLength As Long = Len(source) - (markerIndex + 10)
                Dim rest As String = Mid(source, markerIndex + 10, restLength)
                ' As above, a missing closing quote makes Mid throw, and the Catch shows the
                ' connection message.
                Dim titleEnd As Long = rest.IndexOf("""")
                Dim title As String = Mid(rest, 1, titleEnd)
                Dim lastBackslash As Integer = title.LastIndexOf("\")
                If lastBackslash < 0 Then
                    lastBackslash = 0
                End If
                Dim fileName As String = Mid(title, lastBackslash + 1, title.Length)
                DTaddList(title, fileName, urlDD)
                Catch ex As Exception
                    MsgBox("Error connecting to Google Drive.")
                End Try
            End If
        Else
            ' The placeholder path and name still carry the given link, so the row can be
            ' downloaded later.
            DTaddList("Unknown", "Unknown", urlDD)
        End If
        updatelist()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Unlike ClearListToolStripMenuItem_Click, this does not call updatelist, so Button9 keeps
        ' its enabled state.
        clearlst()
        TextBox2.Text = ""
        TextBox1.Text = ""
        UnknownCount = 0
    End Sub

    ''' <summary>
    ''' Builds the column layout the rest of the form uses by position: row(0) is Path, row(1) is
    ''' Name and row(2) is Direct Link in dt, while dtF holds Folder and Folder Link.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        dt.Columns.Add("Path")
        dt.Columns.Add("Name")
        dt.Columns.Add("Direct Link")
        dtF.Columns.Add("Folder")
        dtF.Columns.Add("Folder Link")
        DataGridView1.DataSource = dt
        DataGridView2.DataSource = dtF
        DataGridView1.ContextMenuStrip = ContextMenuStrip1
        ' In the form's components, the worker is disposed with the form and raises Disposed.
        components.Add(BackgroundWorker1)
        Me.Text = ProgramName & " " & versionnumber
        Label3.Text = ""
        Label5.Text = ""
        ' Sets the online label from the start.
        CheckForInternet()
        ' The activation menu item shows only when BobMarlies is True.
        ActivationToolStripMenuItem.Visible = BobMarlies
    End Sub

    ''' <summary>
    ''' IsInternet is True only in online mode and when Google Drive answers.
    ''' </summary>
    Sub CheckForInternet()
        ' Reset first, so offline mode and a failed probe both leave it False.
        IsInternet = False
        If onlinemode = True Then
            Try
                Dim objhttpReq As HttpWebRequest = WebRequest.Create("https://drive.google.com")
                ' The response is closed at once. GetResponse throws on a failed connection or an
                ' error status, which leaves IsInternet False.
                objhttpReq.GetResponse().Close()
                IsInternet = True
            Catch ex As Exception

            End Try
        End If
        If IsInternet = True Then
            Label4.Text = "ONLINE"
            Label4.BackColor = Color.LimeGreen
        Else
            Label4.Text = "OFFLINE"
            Label4.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Shows dt, the folders the walk recorded, and the listed paths as a tree.
    ''' </summary>
    Sub updatelist()
        ' Binds the grid again, since Button1_Click unbinds it while the walk fills dt.
        DataGridView1.DataSource = dt
        dtF.Rows.Clear()
        For index As Integer = 0 To CompleteLSTFolders.Count - 1
            ' CompleteLSTIDS is read at the same index, which relies on the two lists always being
            ' added to in pairs.
            dtF.Rows.Add(CompleteLSTFolders(index), "https://drive.google.com/drive/folders/" & CompleteLSTIDS(index))
        Next
        TreeView1.Nodes.Clear()
        ' Each path is split on backslashes and walked down the tree, adding a node keyed by its
        ' text where none exists. Example: "Top\Photos\a.jpg" makes Top > Photos > a.jpg, and a
        ' later "Top\b.txt" reuses Top.
        For Each row As DataRow In dt.Rows
            Dim nodes As TreeNodeCollection = TreeView1.Nodes
            For Each part As String In row(0).ToString.Split("\"c)
                If Not nodes.ContainsKey(part) Then nodes.Add(part, part)
                nodes = nodes(part).Nodes
            Next
        Next
        TreeView1.ExpandAll()
        ' Downloading is allowed only when there is at least one row.
        Button9.Enabled = dt.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Empties dt, dtF, the tree and all twelve path, name and ID lists, so the next walk starts
    ''' with no recorded folders.
    ''' </summary>
    Sub clearlst()
        dt.Rows.Clear()
        dtF.Rows.Clear()
        TreeView1.Nodes.Clear()
        For Each lst As List(Of String) In {lstFOLDERS, lstFILES, lstIDS, lstFOLDERS2, lstFILES2, lstIDS2, lstFOLDERS3, lstFILES3, lstIDS3, CompleteLSTFolders, CompleteLSTIDS, CompleteLSTFilesS}
            lst.Clear()
        Next
    End Sub

    Sub adjustGridSize()
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, PasteToolStripMenuItem.Click
        ' Reads the clipboard and sorts the link with three patterns. A folders/ link starts the
        ' background walk and waits for it. A file or document link becomes a direct link in
        ' TextBox2 and one row. Anything else shows an error.
        TextBox1.Text = Clipboard.GetText()
        ' Each pattern is anchored at the start and captures the ID up to the first /, ?, & or #.
        ' Example: a file/d/ABC/view?usp=sharing link gives ABC.
        Dim fileLink As Match = Regex.Match(TextBox1.Text, "^https://drive\.google\.com/(?:file/d/|open\?id=)([^/?&#]+)")
        Dim docLink As Match = Regex.Match(TextBox1.Text, "^https://docs\.google\.com/(document|spreadsheets|presentation)/d/([^/?&#]+)")
        Dim folderLink As Match = Regex.Match(TextBox1.Text, "^https://drive\.google\.com/drive/folders/([^/?&#]+)")
        IsFile = fileLink.Success
        Isdoc = docLink.Success
        If folderLink.Success Then
            IDNumber = folderLink.Groups(1).Value
            Label3.Text = ""
            ShowDirectLink(False)
            ' The grid is unbound while the worker fills dt, and updatelist binds it again.
            DataGridView1.DataSource = Nothing
            ' The UI thread pumps messages every 20 ms until DoWork's Finally, or the form
            ' closing, sets bgw_complete, which keeps the loading form painted.
            bgw_complete = False
            Dim loading As New Form3
            loading.Show()
            ' IDNumber reaches DoWork as e.Argument.
            BackgroundWorker1.RunWorkerAsync(IDNumber)
            Do Until bgw_complete
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            loading.Close()
            updatelist()
        ElseIf IsFile = True Or Isdoc = True Then
            If IsFile = True Then
                IDNumber = fileLink.Groups(1).Value
                ' Holds the resourcekey= value, or nothing when the link has none.
                ResourceKey = Regex.Match(TextBox1.Text, "resourcekey=([^&#]+)").Groups(1).Value
                TextBox2.Text = "https://drive.google.com/uc?id=" & IDNumber & "&export=download"
            Else
                IDNumber = docLink.Groups(2).Value
                ' Group 1 names the kind and group 2 holds the ID. The pattern allows only three
                ' kinds, so Case Else means presentation.
                Select Case docLink.Groups(1).Value
                    Case "document" : TextBox2.Text = "https://docs.google.com/document/d/" & IDNumber & "/export?format=" & DocFileType
                    Case "spreadsheets" : TextBox2.Text = "https://docs.google.com/spreadsheets/d/" & IDNumber & "/export?format=" & SheetsFileType
                    Case Else : TextBox2.Text = "https://docs.google.com/presentation/d/" & IDNumber & "/export/" & PresentationFileType
                End Select
            End If
            Label3.Text = ""
            ShowDirectLink(True)
            ' addtolist_File fetches TextBox1's page again to read the title.
            addtolist_File(TextBox2.Text)
        Else
            Label3.Text = "Link is not valid."
            ShowDirectLink(False)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the direct-link controls together, and enables Button3, which opens
    ''' TextBox2's link.
    ''' </summary>
    Sub ShowDirectLink(visible As Boolean)
        For Each c As Control In {TextBox2, Label2, Button2, Button4, Button8}
            c.Visible = visible
        Next
        Button3.Enabled = visible
    End Sub

    ''' <summary>
    ''' Walks the folder and then, level by level, the subfolders each walk queued. No control is
    ''' touched here.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            SecondFolderRun("", "", e.Argument)
            ' Copies are needed because each thirdFolderRun call clears and refills lstFILES,
            ' lstFOLDERS and lstIDS. files, folders and ids stay parallel, index by index.
            Dim files As New List(Of String)(lstFILES2)
            Dim folders As New List(Of String)(lstFOLDERS2)
            Dim ids As New List(Of String)(lstIDS2)
            ' Stops when a whole level queues no subfolders.
            Do While ids.Count > 0
                Dim nextFiles As New List(Of String)
                Dim nextFolders As New List(Of String)
                Dim nextIds As New List(Of String)
                For index As Integer = 0 To ids.Count - 1
                    ' files(index) is the queued parent path. It becomes parentPath, so paths grow
                    ' by one level per pass.
                    thirdFolderRun(files(index), folders(index), ids(index))
                    nextFiles.AddRange(lstFILES)
                    nextFolders.AddRange(lstFOLDERS)
                    nextIds.AddRange(lstIDS)
                Next
                files = nextFiles
                folders = nextFolders
                ids = nextIds
            Loop
        Finally
            ' Finally sets the flag even if a walk throws, so the wait loop in Button1_Click
            ' always ends.
            bgw_complete = True
        End Try
    End Sub

    ''' <summary>
    ''' Ends a download loop or the walk's wait. Mono's BackgroundWorker does not raise Disposed, so
    ''' the form's closing runs this too.
    ''' </summary>
    Private Sub BackgroundWorker1_Disposed(sender As Object, e As EventArgs) Handles BackgroundWorker1.Disposed, Me.FormClosed
        ' downloaderSTOP makes Button9_Click's loop leave at its next check.
        downloaderSTOP = True
        bgw_complete = True
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        addtolist_File(TextBox2.Text)
    End Sub

    Sub CopyText(text As String)
        ' Clipboard.SetText throws on an empty string, so empty text is skipped.
        If text <> "" Then Clipboard.SetText(text)
    End Sub

    Function RowText(row As DataRow) As String
        ' The Path, Name and Direct Link of one row, joined by tabs. ListText joins rows with
        ' CRLF, which gives a tab-separated table.
        Return String.Join(vbTab, row.ItemArray)
    End Function

    Function ListText() As String
        Return String.Join(vbCrLf, dt.Rows.Cast(Of DataRow).Select(Function(row) RowText(row)))
    End Function

    Function CurrentRowText() As String
        ' Maps the grid's current row to its dt row through its DataRowView.
        ' ContextMenuStrip1_Opening keeps the menu closed while dt is empty.
        Return RowText(CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).Row)
    End Function

    Sub ExportText(text As String)
        Dim save As New SaveFileDialog
        save.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        ' Starts in the last folder saved to and remembers the new one. Cancel writes nothing.
        save.InitialDirectory = LastSavedFolder
        If save.ShowDialog() = DialogResult.OK Then
            LastSavedFolder = Path.GetDirectoryName(save.FileName)
            File.WriteAllText(save.FileName, text)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, CopyToolStripMenuItem.Click
        CopyText(TextBox2.Text)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click, CopyListToolStripMenuItem.Click
        ' Copies only the Direct Link column, one link per line.
        CopyText(String.Join(vbCrLf, dt.Rows.Cast(Of DataRow).Select(Function(row) row(2).ToString)))
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, ClearToolStripMenuItem.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        ShowDirectLink(False)
    End Sub

    Private Sub ClearListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearListToolStripMenuItem.Click
        clearlst()
        updatelist()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, ExportAllToolStripMenuItem.Click
        ExportText(ListText())
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' With no rows there is nothing for the menu's commands to read, so it does not open.
        e.Cancel = dt.Rows.Count = 0
    End Sub

    Private Sub CopyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem1.Click
        CopyText(DataGridView1.CurrentCell.Value.ToString)
    End Sub

    Private Sub CopyRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyRowToolStripMenuItem.Click
        CopyText(CurrentRowText())
    End Sub

    Private Sub CopyAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyAllToolStripMenuItem.Click
        CopyText(ListText())
    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        ExportText(DataGridView1.CurrentCell.Value.ToString)
    End Sub

    Private Sub ExportRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportRowToolStripMenuItem.Click
        ExportText(CurrentRowText())
    End Sub

    ''' <summary>
    ''' Downloads every row that has a link into the chosen folder at the row's path, waiting
    ''' downloadspeed milliseconds between files. Rows the trial locked are skipped.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim folder As New FolderBrowserDialog
        If folder.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim failed As String = ""
        downloaderSTOP = False
        ' One step per row, including rows that are skipped.
        ProgressBar1.Maximum = dt.Rows.Count
        ProgressBar1.Value = 0
        For Each row As DataRow In dt.Rows
            If downloaderSTOP = True Then Exit For
            Dim url As String = row(2).ToString
            ' Must match DTaddList's notice text exactly; changing one requires changing the
            ' other.
            If url <> "" And url <> "Please Purchase to Unlock" Then
                Try
                    ' Row paths use backslashes. Turning them into the platform separator lets the
                    ' same path build folders on any system. Example: "Top\Photos\a.jpg" under the
                    ' chosen folder becomes Top, Photos, a.jpg within it.
                    Dim target As String = Path.Combine(folder.SelectedPath, row(0).ToString.Replace("\"c, Path.DirectorySeparatorChar))
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    ' No credentials and no UI, a 100,000 ms connection timeout, and overwrite
                    ' True, so an existing file of the same name is replaced.
                    My.Computer.Network.DownloadFile(url, target, "", "", False, 100000, True)
                Catch ex As Exception
                    ' Failures are collected one per line and shown together at the end, so the
                    ' run does not stop.
                    failed = failed & vbCrLf & row(0).ToString & ": " & ex.Message
                End Try
                ' The pause also follows a failed download. Example: a downloadspeed of 5000 waits
                ' five seconds, pumping messages so a close can set downloaderSTOP and end the
                ' wait early.
                Dim waitUntil As Date = Now.AddMilliseconds(downloadspeed)
                Do While Now < waitUntil And downloaderSTOP = False
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
            End If
            ' The bar stops advancing once the run is stopped.
            If downloaderSTOP = False Then ProgressBar1.Value = ProgressBar1.Value + 1
        Next
        If failed <> "" Then MsgBox("These files could not be downloaded:" & failed)
    End Sub

    ''' <summary>
    ''' Checks only the chosen item of a group and returns its place in the group.
    ''' </summary>
    Function CheckOnly(chosen As Object, ParamArray group() As ToolStripMenuItem) As Integer
        For Each item In group
            item.Checked = item Is chosen
        Next
        ' The index picks the value at the same place in each caller's array, so the menu items
        ' and the value arrays must stay in the same order. Every caller handles exactly the items
        ' it passes, so chosen is always found.
        Return Array.IndexOf(group, chosen)
    End Function

    Private Sub SecondToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SecondToolStripMenuItem.Click, SecondToolStripMenuItem1.Click, SecondToolStripMenuItem2.Click, SecondToolStripMenuItem3.Click, SecondToolStripMenuItem4.Click, SecondsToolStripMenuItem.Click
        ' Example: SecondToolStripMenuItem2 is third in the group, which gives 1000 ms between
        ' downloads.
        downloadspeed = {0, 500, 1000, 5000, 10000, 15000}(CheckOnly(sender, SecondToolStripMenuItem, SecondToolStripMenuItem1, SecondToolStripMenuItem2, SecondToolStripMenuItem3, SecondToolStripMenuItem4, SecondsToolStripMenuItem))
    End Sub

    Private Sub DocxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocxToolStripMenuItem.Click, OdtToolStripMenuItem.Click, RichTextFormatrtfToolStripMenuItem.Click, PDFDocumentpdfToolStripMenuItem.Click, PlainTexttxtToolStripMenuItem.Click, WebPagehtmlToolStripMenuItem.Click, WebPagezippedToolStripMenuItem.Click, EPUBPublicationepubToolStripMenuItem.Click
        ' Becomes the format= value in document export links, both for pasted links and in the
        ' folder walks.
        DocFileType = {"docx", "odt", "rtf", "pdf", "txt", "html", "zip", "epub"}(CheckOnly(sender, DocxToolStripMenuItem, OdtToolStripMenuItem, RichTextFormatrtfToolStripMenuItem, PDFDocumentpdfToolStripMenuItem, PlainTexttxtToolStripMenuItem, WebPagehtmlToolStripMenuItem, WebPagezippedToolStripMenuItem, EPUBPublicationepubToolStripMenuItem))
    End Sub

    Private Sub MicrosoftExcelxlsxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MicrosoftExcelxlsxToolStripMenuItem.Click, OpenDocumentFormatodsToolStripMenuItem.Click, PDFDocumentpdfToolStripMenuItem1.Click, WebPagehtmlToolStripMenuItem1.Click, WebPagezipToolStripMenuItem.Click, CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.Click, TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem.Click
        ' Becomes the format= value in spreadsheet export links.
        SheetsFileType = {"xlsx", "ods", "pdf", "html", "zip", "csv", "tsv"}(CheckOnly(sender, MicrosoftExcelxlsxToolStripMenuItem, OpenDocumentFormatodsToolStripMenuItem, PDFDocumentpdfToolStripMenuItem1, WebPagehtmlToolStripMenuItem1, WebPagezipToolStripMenuItem, CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem, TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem))
    End Sub

    Private Sub MicrosoftPowerPointpptxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MicrosoftPowerPointpptxToolStripMenuItem.Click, ODPDocumentodpToolStripMenuItem.Click, PDFDocumentpdfToolStripMenuItem2.Click, PlainTexttxtToolStripMenuItem1.Click, JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem.Click, PNGImagepngOnlyOnCurrentSlideToolStripMenuItem.Click, ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem.Click
        ' Becomes the path segment after /export/ in presentation links.
        PresentationFileType = {"pptx", "odp", "pdf", "txt", "jpg", "png", "svg"}(CheckOnly(sender, MicrosoftPowerPointpptxToolStripMenuItem, ODPDocumentodpToolStripMenuItem, PDFDocumentpdfToolStripMenuItem2, PlainTexttxtToolStripMenuItem1, JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem, PNGImagepngOnlyOnCurrentSlideToolStripMenuItem, ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem))
    End Sub

    Private Sub OfflineModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OfflineModeToolStripMenuItem.Click
        ' onlinemode follows this item's checked state. The probe runs again at once so the label
        ' matches.
        onlinemode = OfflineModeToolStripMenuItem.Checked
        CheckForInternet()
    End Sub

    Private Sub EnableGoogleDocsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnableGoogleDocsToolStripMenuItem.Click
        ' Read by both folder walks when deciding whether document entries get export links.
        GoogleDocsEnabled = EnableGoogleDocsToolStripMenuItem.Checked
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        Form2.Show()
    End Sub

    Private Sub ToShareFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToShareFilesToolStripMenuItem.Click
        MsgBox("To share files via Google Drive:" & vbCrLf & "1. Upload the files or folder to your Google Drive." & vbCrLf & "2. Right-click it and choose Share." & vbCrLf & "3. Under General access choose 'Anyone with the link'.")
    End Sub

    Private Sub ObtainGoogleDriveShareLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObtainGoogleDriveShareLinkToolStripMenuItem.Click
        MsgBox("To obtain a Google Drive share link:" & vbCrLf & "1. Right-click the shared file or folder in Google Drive." & vbCrLf & "2. Choose Copy link." & vbCrLf & "3. Press Paste here to convert it.")
    End Sub

    Private Sub SupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportToolStripMenuItem.Click
        System.Diagnostics.Process.Start("mailto:support@samplevendor.example")
    End Sub

    Private Sub ActivationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivationToolStripMenuItem.Click
        ' PurchasePage is opened with the system's default handler.
        System.Diagnostics.Process.Start(PurchasePage)
    End Sub

    Private Sub ActivationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ActivationToolStripMenuItem1.Click
        If MsgBox("This copy of " & ProgramName & " runs as the trial: a list gets " & TrialLimit & " direct links." & vbCrLf & "Open the purchase page?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(PurchasePage)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' ShowDirectLink(True) enables this button only after TextBox2 has been filled with a
        ' link.
        System.Diagnostics.Process.Start(TextBox2.Text)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        MsgBox(ProgramName & " version " & versionnumber & ", updated " & LastDayUpdated)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        ' Closing raises FormClosed, which runs BackgroundWorker1_Disposed and ends any download
        ' loop or walk wait.
        Me.Close()
    End Sub
End Class
