Imports System.ServiceModel.Syndication
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Security.AccessControl


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fetches the folder page for Folder_ID and walks every match of the folder ID in it. Names
    ''' with a short extension, and online documents when enabled, become rows; other names are
    ''' queued as folder entries. An error on one entry skips only that entry, and any other error
    ''' silently ends the walk.
    ''' </summary>
    Public Sub thirdFolderRun(Main_Directory___lstFILES As String, Folder_Name As String, Folder_ID As String)

        Try


        Dim lstFILES5 As New Generic.List(Of String)
        Dim lstFOLDERS5 As New Generic.List(Of String)
        Dim lstIDS5 As New Generic.List(Of String)
        lstFILES5.Clear()
        lstFOLDERS5.Clear()
        lstIDS5.Clear()

        ' These lists are cleared on every call and refilled with this folder's entries, so a
        ' caller must read them before the next call.
        lstFILES.Clear()
        lstFOLDERS.Clear()
        lstIDS.Clear()

        Dim initialID As String = ""
        Dim URL_ID As String = ""
        Dim FolderNameValue As String = ""
        Dim FolderIDCheck As String = ""
        Dim Folder_NAME_OF_FILE As String = ""
        Dim ID_OF_FILE As String = ""
        Dim FilesinFolder As Long = 0
        Dim nameoffile As String = ""
        Dim initial As Long = 0
        Dim lastcount As Long = 0
        Dim ptr As Long

        Dim fileKeep As Boolean = True

        Dim DirectoryOfFile As String = "https://drive.google.com/open?id=" & Folder_ID

        Dim objhttpReqAS As HttpWebRequest = WebRequest.Create(DirectoryOfFile)
        Dim objhttpRespAS As HttpWebResponse = objhttpReqAS.GetResponse()
        Dim buffer As Int32 = 40000000

        Dim objreadstreamAS As StreamReader
        objreadstreamAS = New StreamReader(objhttpRespAS.GetResponseStream, System.Text.Encoding.ASCII, False, buffer)
        Dim sourceAS As String

        sourceAS = objreadstreamAS.ReadToEnd

        ' Mid is 1-based. Character 34 is the first one after the 33-character prefix, and Mid
        ' clamps the over-long length, so URL_ID equals Folder_ID. Example: Folder_ID "abc" gives
        ' a 36-character URL, and Mid(url, 34, 4) returns "abc".
        URL_ID = Mid(DirectoryOfFile, 34, Len(DirectoryOfFile) - 32)
        ' Each match of the ID is taken as one candidate entry, so this count sets how many times
        ' the loop runs.
        FilesinFolder = CountCharacter(sourceAS, URL_ID)
        Dim sourceRemaining As String = sourceAS

        Try
            ' IndexOf is 0-based and Mid is 1-based, so +8 starts right after "<title>". The
            ' length keeps the title text minus its last 15 characters. Example: "<title>" at 100
            ' and "</title>" at 140 hold 33 characters, and the first 18 are kept. Without the
            ' tags the length goes negative, Mid throws, and the Catch reports the folder as not
            ' shared.
            nameoffile = Mid(sourceAS, sourceAS.IndexOf("<title>") + 8, sourceAS.IndexOf("</title>") - sourceAS.IndexOf("<title>") - 22)
            nameoffile = Replace(nameoffile, "&amp;", "&")
        Catch ex As Exception
            ' Handle errors here.
            MsgBox("Error - Folder must first be shareable to 'Anyone who has a link.'")
            ' Returning here skips setting thirdwave_complete.
            Return
        End Try

        ' "\x22" is four literal characters, since Visual Basic strings have no escapes.
        ptr = sourceRemaining.IndexOf("\x22" & URL_ID)
        ' The cut starts Len(URL_ID) - 1 characters into the match and keeps only the last five
        ' characters of the ID, so the same match is not found again. Example: a match at index 50
        ' with a 10-character ID leaves text from index 59. If there is no match, ptr is -1.
        sourceRemaining = Mid(sourceRemaining, ptr + Len(URL_ID), Len(sourceRemaining))

        For step_a As Long = 0 To FilesinFolder - 1
            ptr = sourceRemaining.IndexOf("\x22" & URL_ID)

            If FolderIDCheck = "" Then
                FolderIDCheck = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) + ptr - 2, 3)
                ' Only this value is used, so the delimiter searched for below is \x22.
                FolderIDCheck = "x22"
            End If
            Dim returnvalue As String = sourceRemaining
            Dim n As Long = 0
            ' Each IndexOf/Mid pair drops everything through the next \x22; n + 3 + 2 in 1-based
            ' Mid is the first character after the delimiter. After two drops, the name is the
            ' text before the third delimiter. Example: abcde\x22,\x22report.pdf\x22 gives
            ' report.pdf.
            n = returnvalue.IndexOf("\" & FolderIDCheck)
            returnvalue = Mid(returnvalue, n + Len(FolderIDCheck) + 2, Len(returnvalue))
            n = returnvalue.IndexOf("\" & FolderIDCheck)
            returnvalue = Mid(returnvalue, n + Len(FolderIDCheck) + 2, Len(returnvalue))

            n = returnvalue.IndexOf("\" & FolderIDCheck)


            Try
                ' With no closing delimiter, n is -1, Mid throws, and the Catch skips this entry.
                Folder_NAME_OF_FILE = Mid(returnvalue, 1, n)
                Folder_NAME_OF_FILE = Folder_NAME_OF_FILE.Replace("\\u0026", "&")

                ' A name counts as a file only when it has a dot followed by at most four
                ' characters. Example: "a.jpeg" gives 6 - 1 = 5 and is kept. "a.backup" gives 7
                ' and is treated as a folder entry, as is a name with no dot.
                Dim x As Long = Folder_NAME_OF_FILE.LastIndexOf(".")
                If x < 0 Then
                    fileKeep = False
                Else

                    If Len(Folder_NAME_OF_FILE) - x > 5 Then
                        fileKeep = False
                    Else
                        fileKeep = True
                    End If

                End If

                ' Reads five characters beginning 34 characters after the delimiter that closes
                ' the name. That delimiter ends at 0-based n + 4, and 1-based n + 39 is 0-based n
                ' + 38. Only the three prefixes tested below mark an online document.
                Dim fileordoc As String = Mid(returnvalue, 2 + n + 37, 5)
                Dim IsDocument As Boolean = False
                Dim IsSheets As Boolean = False
                Dim IsPresentation As Boolean = False

                ' A recognised document is kept whatever its name, so it is never queued as a
                ' folder.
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

                Dim IDNAME As Long = 0
                ' Len(sourceAS) - Len(sourceRemaining) is how much of the page has been consumed.
                ' Example: a page of 10000 characters with 6000 left, a 20-character ID and
                ' DistanceToLook 3 start Mid at character 3940. A start below 1 makes Mid throw
                ' and skips the entry.
                Dim IDCHECK As String = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) - Len(URL_ID) * DistanceToLook, Len(sourceAS))
                ID_OF_FILE = ""
                ' Steps from delimiter to delimiter and takes as the file ID the first token
                ' longer than 20 characters that has no "/" or "\". When no further delimiter
                ' exists, Mid gets -1 as its length and throws, which leaves the loop through the
                ' Catch.
                Do Until Len(ID_OF_FILE) > 20
                    IDNAME = IDCHECK.IndexOf("\" & FolderIDCheck)
                    IDCHECK = Mid(IDCHECK, IDNAME + Len(FolderIDCheck) + 2, Len(IDCHECK))
                    returnvalue = Mid(IDCHECK, 4, IDCHECK.IndexOf("\" & FolderIDCheck))
                    ID_OF_FILE = Mid(IDCHECK, 1, Len(returnvalue))
                    ' Each pass of this loop also moves sourceRemaining forward by the same ptr.
                    sourceRemaining = Mid(sourceRemaining, ptr + Len(URL_ID), Len(sourceRemaining))

                    If ID_OF_FILE.Contains("/") Or ID_OF_FILE.Contains("\") Then
                        ID_OF_FILE = ""
                    End If

                Loop

                ' The name before unescaping; the checks on "/" and "," further down test this raw
                ' form.
                Dim keepvalue As String = Folder_NAME_OF_FILE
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
                sourceRemaining = Mid(sourceRemaining, ptr + Len(URL_ID), Len(sourceRemaining))

                Dim checknext As Boolean = Folder_NAME_OF_FILE.Contains("\\u0026")
                If checknext = True Then
                    Dim p As String = "p"
                End If
                'This is where you check if it is a file or a folder. If it is a file, add to the listbox and append to text file.

                If fileKeep = True Then
                    If IsDocument = False And IsSheets = False And IsPresentation = False Then
                        ' The path is the parent path, the folder title, then the name. Example:
                        ' "Root\", "Photos" and "a.jpg" give "Root\Photos\a.jpg".
                        DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, "https://drive.google.com/uc?id=" & ID_OF_FILE & "&export=download")
                    Else

                        If IsDocument = True Then

                            Dim downloadurl As String = "https://docs.google.com/document/d/" & ID_OF_FILE & "/export?format=" & DocFileType

                            If DocFileType = "copy" Then

                                downloadurl = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & DocFileType

                            End If

                            DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl)
                        ElseIf IsSheets = True Then
                            Dim downloadurl2 As String = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/export?format=" & SheetsFileType

                            If SheetsFileType = "copy" Then

                                downloadurl2 = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & SheetsFileType

                            End If

                            DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl2)
                        ElseIf IsPresentation = True Then
                            ' Presentations take the format as a path segment after /export/, not
                            ' as a format= value.
                            Dim downloadurl3 As String = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/export/" & PresentationFileType

                            If PresentationFileType = "copy" Then

                                downloadurl3 = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & PresentationFileType

                            End If

                            DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl3)
                        End If
                    End If

                    ' True here means the path is already recorded, and then nothing is added.
                    Dim uniquefolder As Boolean = False

                    For index As Long = 0 To CompleteLSTFolders.Count - 1
                        If Main_Directory___lstFILES & nameoffile = CompleteLSTFolders(index) Then
                            uniquefolder = True
                            Exit For
                        End If
                    Next

                    If uniquefolder = False Then
                        If URL_ID.Contains("/") = True Or nameoffile.Contains("/") Or URL_ID.Contains("\") Or nameoffile.Contains(",") Or URL_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            ' These five Adds keep CompleteLSTIDS, CompleteLSTFolders and the
                            ' three lstX3 lists in step, so add to all of them or to none.
                            CompleteLSTIDS.Add(URL_ID)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If

                    ' This block adds only when the path was known but the ID was not. When the
                    ' block above just added URL_ID, it is found here.
                    Dim oldfolder As Boolean = False
                    For q As Long = 0 To CompleteLSTIDS.Count - 1
                        If URL_ID = CompleteLSTIDS(q) Then
                            oldfolder = True
                            Exit For
                        End If
                    Next
                    If oldfolder = False Then
                        If URL_ID.Contains("/") = True Or nameoffile.Contains("/") Or URL_ID.Contains("\") Or nameoffile.Contains(",") Or URL_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(URL_ID)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If
                Else
                    ' True when the ID is already queued. The scan has no Exit For, so it always
                    ' runs to the end.
                    Dim uniqueID As Boolean = False
                    For index As Long = 0 To lstIDS.Count - 1
                        If lstIDS(index) = ID_OF_FILE Then
                            uniqueID = True
                        End If
                    Next
                    If uniqueID = False Then
                        lstFILES.Add(Main_Directory___lstFILES & nameoffile & "\")
                        lstFOLDERS.Add(Folder_NAME_OF_FILE)
                        lstIDS.Add(ID_OF_FILE)

                        lstFILES5.Add(Main_Directory___lstFILES & nameoffile & "\")
                        lstFOLDERS5.Add(Folder_NAME_OF_FILE)
                        lstIDS5.Add(ID_OF_FILE)
                    End If

                    Dim oldfile As Boolean = False
                    For q As Long = 0 To CompleteLSTIDS.Count - 1
                        If ID_OF_FILE = CompleteLSTIDS(q) Then
                            oldfile = True
                            Exit For
                        End If
                    Next
                    ' Folder entries are recorded under their own ID and full path, while the
                    ' blocks above record the parent under URL_ID.
                    If oldfile = False Then
                        If ID_OF_FILE.Contains("/") = True Or keepvalue.Contains("/") Or ID_OF_FILE.Contains("\") Or ID_OF_FILE.Contains(",") Or keepvalue.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(ID_OF_FILE)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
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

        ' Also set after the outer Catch, so it marks that the call ended, not that it succeeded.
        thirdwave_complete = True

    End Sub

    Sub testgoogle()

    End Sub


    ''' <summary>
    ''' The same walk as thirdFolderRun, but it queues folder entries in the lstX2 lists.
    ''' </summary>
    Public Sub SecondFolderRun(Main_Directory___lstFILES As String, Folder_Name As String, Folder_ID As String)

        lstFILES2.Clear()
        lstFOLDERS2.Clear()
        lstIDS2.Clear()

        Dim lstFILES5 As New Generic.List(Of String)
        Dim lstFOLDERS5 As New Generic.List(Of String)
        Dim lstIDS5 As New Generic.List(Of String)
        lstFILES5.Clear()
        lstFOLDERS5.Clear()
        lstIDS5.Clear()

        'Let's be more effecient. Rather than keep checking nested folders and their children, let's populate the results into arrays.


        Try
            Dim initialID As String = ""
            Dim URL_ID As String = ""
            Dim FolderNameValue As String = ""
            Dim FolderIDCheck As String = ""
            Dim Folder_NAME_OF_FILE As String = ""
            Dim ID_OF_FILE As String = ""
            Dim FilesinFolder As Long = 0
            Dim nameoffile As String = ""
            Dim initial As Long = 0
            Dim lastcount As Long = 0
            Dim ptr As Long
            Dim interlude As Long = 0
            Dim fileKeep As Boolean = True

            Dim DirectoryOfFile As String = "https://drive.google.com/open?id=" & Folder_ID

            Dim objhttpReqAS As HttpWebRequest = WebRequest.Create(DirectoryOfFile)
            Dim objhttpRespAS As HttpWebResponse = objhttpReqAS.GetResponse()
            Dim buffer As Int32 = 40000000

            Dim objreadstreamAS As StreamReader
            objreadstreamAS = New StreamReader(objhttpRespAS.GetResponseStream, System.Text.Encoding.ASCII, False, buffer)
            Dim sourceAS As String

            sourceAS = objreadstreamAS.ReadToEnd

            URL_ID = Mid(DirectoryOfFile, 34, Len(DirectoryOfFile) - 32)
            FilesinFolder = CountCharacter(sourceAS, URL_ID)
            Dim sourceRemaining As String = sourceAS

            Try
                nameoffile = Mid(sourceAS, sourceAS.IndexOf("<title>") + 8, sourceAS.IndexOf("</title>") - sourceAS.IndexOf("<title>") - 22)
            Catch ex As Exception
                ' Handle errors here.
                MsgBox("Error - Folder must first be shareable to 'Anyone who has a link.'")
                ' Returning here skips setting secondwave_complete.
                Return
            End Try

            ptr = sourceRemaining.IndexOf("\x22" & URL_ID)
            sourceRemaining = Mid(sourceRemaining, ptr + Len(URL_ID), Len(sourceRemaining))
            For step_a As Long = 0 To FilesinFolder - 1
                ptr = sourceRemaining.IndexOf("\x22" & URL_ID)

                If FolderIDCheck = "" Then
                    FolderIDCheck = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) + ptr - 2, 3)
                    FolderIDCheck = "x22"
                End If
                Dim returnvalue As String = sourceRemaining
                Dim n As Long = 0
                n = returnvalue.IndexOf("\" & FolderIDCheck)
                returnvalue = Mid(returnvalue, n + Len(FolderIDCheck) + 2, Len(returnvalue))
                n = returnvalue.IndexOf("\" & FolderIDCheck)
                returnvalue = Mid(returnvalue, n + Len(FolderIDCheck) + 2, Len(returnvalue))

                n = returnvalue.IndexOf("\" & FolderIDCheck)

                Try
                    Folder_NAME_OF_FILE = Mid(returnvalue, 1, n)

                    Dim x As Long = Folder_NAME_OF_FILE.LastIndexOf(".")
                    If x < 0 Then
                    fileKeep = False
                Else

                    If Len(Folder_NAME_OF_FILE) - x > 5 Then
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

                Dim IDNAME As Long = 0
                ' Here the ID is the first token after the start point, whatever its length or
                ' content, with no 20-character loop as in thirdFolderRun.
                Dim IDCHECK As String = Mid(sourceAS, Len(sourceAS) - Len(sourceRemaining) - Len(URL_ID) * DistanceToLook, Len(sourceAS))
                IDNAME = IDCHECK.IndexOf("\" & FolderIDCheck)
                IDCHECK = Mid(IDCHECK, IDNAME + Len(FolderIDCheck) + 2, Len(IDCHECK))
                returnvalue = Mid(IDCHECK, 4, IDCHECK.IndexOf("\" & FolderIDCheck))
                ID_OF_FILE = Mid(IDCHECK, 1, Len(returnvalue))
                sourceRemaining = Mid(sourceRemaining, ptr + Len(URL_ID), Len(sourceRemaining))

                Dim keepvalue As String = Folder_NAME_OF_FILE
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

                    If fileKeep = True Then
                        If IsDocument = False And IsSheets = False And IsPresentation = False Then
                            DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, "https://drive.google.com/uc?id=" & ID_OF_FILE & "&export=download")
                        Else

                            If IsDocument = True Then
                                Dim downloadurl As String = "https://docs.google.com/document/d/" & ID_OF_FILE & "/export?format=" & DocFileType

                                If DocFileType = "copy" Then

                                    downloadurl = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & DocFileType

                                End If

                                DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl)
                            ElseIf IsSheets = True Then
                                Dim downloadurl2 As String = "https://docs.google.com/spreadsheets/d/" & ID_OF_FILE & "/export?format=" & SheetsFileType

                                If SheetsFileType = "copy" Then

                                    downloadurl2 = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & SheetsFileType

                                End If

                                DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl2)
                            ElseIf IsPresentation = True Then
                                Dim downloadurl3 As String = "https://docs.google.com/presentation/d/" & ID_OF_FILE & "/export/" & PresentationFileType

                                If PresentationFileType = "copy" Then

                                    downloadurl3 = "https://docs.google.com/document/d/" & ID_OF_FILE & "/" & PresentationFileType

                                End If

                                DTaddList(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE, Folder_NAME_OF_FILE, downloadurl3)
                            End If
                        End If

                        Dim uniquefolder As Boolean = False

                        For index As Long = 0 To CompleteLSTFolders.Count - 1
                            If Main_Directory___lstFILES & nameoffile = CompleteLSTFolders(index) Then
                                uniquefolder = True
                                Exit For
                            End If
                        Next

                        If uniquefolder = False Then
                        If URL_ID.Contains("/") = True Or nameoffile.Contains("/") Or URL_ID.Contains("\") Or nameoffile.Contains(",") Or URL_ID.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(URL_ID)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If

                        Dim oldfolder As Boolean = False
                        For i = 0 To CompleteLSTIDS.Count - 1
                            If URL_ID = CompleteLSTIDS(i) Then
                                oldfolder = True
                                Exit For
                            End If
                        Next
                        If oldfolder = False Then
                        If URL_ID.Contains("/") = True Or nameoffile.Contains("/") Or URL_ID.Contains("\") Or URL_ID.Contains(",") Or nameoffile.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(URL_ID)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
                            lstFOLDERS3.Add(Folder_NAME_OF_FILE)
                            lstIDS3.Add(ID_OF_FILE)
                        End If
                    End If
                Else
                    Dim uniqueID As Boolean = False
                    For index As Long = 0 To lstIDS2.Count - 1
                        If lstIDS2(index) = ID_OF_FILE Then
                            uniqueID = True
                        End If
                    Next
                    If uniqueID = False Then
                        lstFILES2.Add(Main_Directory___lstFILES & nameoffile & "\")
                        lstFOLDERS2.Add(Folder_NAME_OF_FILE)
                        lstIDS2.Add(ID_OF_FILE)

                        lstFILES5.Add(Main_Directory___lstFILES & nameoffile & "\")
                        lstFOLDERS5.Add(Folder_NAME_OF_FILE)
                        lstIDS5.Add(ID_OF_FILE)
                    End If

                    Dim oldfile As Boolean = False
                    For q = 0 To CompleteLSTIDS.Count - 1
                        If ID_OF_FILE = CompleteLSTIDS(q) Then
                            oldfile = True
                            Exit For
                        End If
                    Next
                    If oldfile = False Then
                        If ID_OF_FILE.Contains("/") = True Or keepvalue.Contains("/") Or ID_OF_FILE.Contains("\") Or ID_OF_FILE.Contains(",") Or keepvalue.Contains(",") Then
                            'Do nothing as is contains a name that could be maliscous (directory traversal).
                        Else
                            CompleteLSTIDS.Add(ID_OF_FILE)
                            CompleteLSTFolders.Add(Main_Directory___lstFILES & nameoffile & "\" & Folder_NAME_OF_FILE)
                            lstFILES3.Add(Main_Directory___lstFILES & nameoffile & "\")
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

        ' Also set after the outer Catch, so it marks that the call ended, not that it succeeded.
        secondwave_complete = True

    End Sub

    ''' <summary>
    ''' ch is read as a regular expression, not literal text. Example: ("abab", "ab") gives 2. An
    ''' empty ch matches at every position and gives Len(value) + 1.
    ''' </summary>
    Public Function CountCharacter(ByVal value As String, ByVal ch As String) As Long
        Dim cnt As Long = Regex.Matches(value, ch).Count
        Return cnt
    End Function

    ''' <summary>
    ''' Adds one row of path, name and link. dt must have three columns in that order.
    ''' </summary>
    Sub DTaddList(ByVal DirectoryF As String, ByVal Name As String, ByVal url As String)

        Dim replacer As String = "Please Purchase to Unlock"

        ' Past the limit, rows keep their path and name and only the link is replaced. Example:
        ' with TrialLimit 50, rows 1 to 50 get links and row 51 on gets the text. Placeholder rows
        ' still count.
        If BobMarlies = True And FilesAddedDT >= TrialLimit Then
            url = replacer
        End If

        dt.Rows.Add(New Object() {DirectoryF, Name, url})
        FilesAddedDT = FilesAddedDT + 1
        FilesAdded = FilesAdded + 1

    End Sub

    ''' <summary>
    ''' The title is read from the page at TextBox1.Text, but the link stored is urlDD. An empty
    ''' TextBox1 returns before updatelist.
    ''' </summary>
    Sub addtolist_File(ByVal urlDD As String)
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        CheckForInternet()
        If IsInternet = True Then
            If IsFile = True And Isdoc = False Then
                Try
                Dim objhttpReq As HttpWebRequest = WebRequest.Create(TextBox1.Text)
                Dim objhttpResp As HttpWebResponse = objhttpReq.GetResponse()
                Dim objreadstream As StreamReader
                objreadstream = New StreamReader(objhttpResp.GetResponseStream)
                Dim source As String = objreadstream.ReadToEnd()
                ' "'title': '" is 10 characters, so 1-based returnvalue + 11 is the first
                ' character after it, and the title ends at the next single quote. If the marker
                ' is missing, IndexOf gives -1 and reading starts at the tenth character instead
                ' of failing.
                Dim returnvalue As Long = source.IndexOf("'title': '")
                Dim returnvalue2 As Long = Len(source) - (returnvalue + 11)
                Dim returnvalue4 As String = Mid(source, returnvalue + 11, returnvalue2)
                Dim returnvalue3 As Long = returnvalue4.IndexOf("'")
                Dim returnvalue5 As String = Mid(returnvalue4, 1, returnvalue3)
                ' Without a backslash, really stays 0 and the whole title becomes the name.
                Dim really As Integer = returnvalue5.LastIndexOf("\")
                If really < 0 Then
                    really = 0
                End If
                Dim removeitbaby As String = Mid(returnvalue5, really + 1, returnvalue5.Length)
                DTaddList(returnvalue5, removeitbaby, urlDD)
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
                ' "content=" is 8 characters, so returnvalue + 10 also skips the opening quote,
                ' and the value ends at the next double quote. Example: content="My Notes" gives
                ' My Notes.
                Dim returnvalue As Long = source.IndexOf("content=")
                Dim returnvalue2 As Long = Len(source) - (returnvalue + 10)
                Dim returnvalue4 As String = Mid(source, returnvalue + 10, returnvalue2)
                Dim returnvalue3 As Long = returnvalue4.IndexOf("""")
                Dim returnvalue5 As String = Mid(returnvalue4, 1, returnvalue3)
                Dim really As Integer = returnvalue5.LastIndexOf("\")
                If really < 0 Then
                    really = 0
                End If
                Dim removeitbaby As String = Mid(returnvalue5, really + 1, returnvalue5.Length)
                DTaddList(returnvalue5, removeitbaby, urlDD)
                Catch ex As Exception
                    MsgBox("Error connecting to Google Drive.")
                End Try
            End If
        Else
            ' Without a connection, the row still carries urlDD and still counts toward
            ' TrialLimit.
            DTaddList("Unknown", "Unknown", urlDD)
        End If
        ' Runs after every branch, including connection errors and the case where neither IsFile
        ' nor Isdoc is set.
        updatelist()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        clearlst()
        TextBox2.Text = ""
        TextBox1.Text = ""
        UnknownCount = 0
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Any exception from adjustGridSize is dropped, so resizing never shows an error.
        Try
            adjustGridSize()
        Catch ex As Exception

        End Try
    End Sub
End Class
