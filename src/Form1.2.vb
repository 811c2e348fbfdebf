' Main window state for the application: version numbers, registry key paths built from the major
' version, licensing and usage limits, status flags, and empty lists and tables for folder, file
' and ID data. The constructor builds the designer controls. Dispose releases the component
' container before the base form's cleanup. Each resize hides a minimized window and then
' recalculates the grid layout.
Imports System.Security.AccessControl
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Data.OleDb


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public CurMajorVersion As Long = 3
    ''' <summary>
    ''' Both paths end with the major version, so with CurMajorVersion 3 they end in "\3"; HotKey
    ''' includes the hive name for APIs taking a full key path, while SoftHotKey is relative to a
    ''' hive root such as Registry.CurrentUser.
    ''' </summary>
    Public HotKey As String = "HKEY_CURRENT_USER\Software\GT\GDLR\" & CStr(CurMajorVersion)
    Public SoftHotKey As String = "Software\GT\GDLR\" & CStr(CurMajorVersion)
    Public CurPerVersion As Long = 4
    Public TrialLimit As Integer = 5
    Public ProgramName As String = "G-Drive Linker"
    Public PNs As String = "G-Drive Linker"
    Public PNp As String = "G-Drive Linker P"
    Public versionnumber As String = "4.0.0.13"
    Public LastDayUpdated As String = "05/01/2023"
    Public DistanceToLook As Double = 3
    Public PurchasePage As String = "https://www.vendor-site.example/g-drive-linker/"
    Public DaysForSubscription As Integer = 375
    Public UsageAmmount As Integer = 3
    Public BobMarlies As Boolean = True
    Public First_Run As Boolean = True
    Public CatchCha As Boolean = False
    Public BHammer As Boolean = False
    Public CurAct As Boolean = True
    Public PeriodT_OR_CommaF As Boolean = True
    Public TCount As Integer = 0
    ''' <summary>
    ''' Field initializers run in declaration order, so TMax copies UsageAmmount's value of 3 when
    ''' the form is constructed; changing UsageAmmount later does not change TMax.
    ''' </summary>
    Public TMax As Integer = UsageAmmount
    Public ScoobyDoobieDoo As Boolean = False
    Public Shaggy As Boolean = True
    Public SuperSonic As Boolean = False
    Public Slasher As Boolean = False
    Public UpdateAvaliable As Boolean = False
    Public IsLAvaliabe As Boolean = False
    Public IsReg As Boolean = False
    Public RunCheckToday As Boolean = False
    Dim dt As New DataTable
    Dim dtF As New DataTable
    Dim lstFOLDERS As New List(Of String)
    Dim lstFILES As New List(Of String)
    Dim lstIDS As New List(Of String)
    Dim lstFOLDERS2 As New List(Of String)
    Dim lstFILES2 As New List(Of String)
    Dim lstIDS2 As New List(Of String)
    Dim lstFOLDERS3 As New List(Of String)
    Dim lstFILES3 As New List(Of String)
    Dim lstIDS3 As New List(Of String)
    Dim CompleteLSTFolders As New List(Of String)
    Dim CompleteLSTIDS As New List(Of String)
    Dim CompleteLSTFilesS As New List(Of String)
    Dim itemsTOaddBACK As New List(Of String)
    Public LastFolderTitle As String = ""
    Public GoogleDocsEnabled As Boolean = True
    Dim IsFile As Boolean = True
    Dim Isdoc As Boolean = True
    Dim IsInternet As Boolean = True
    Dim bgw_complete As Boolean = False
    Dim secondwave_complete As Boolean = False
    Dim thirdwave_complete As Boolean = False
    Dim fourthwave_complete As Boolean = False
    Dim FilesAdded As Long = 0
    Dim FilesAddedDT As Long = 0
    Public onlinemode As Boolean = True
    Dim DocFileType As String = "docx"
    Dim SheetsFileType As String = "xlsx"
    Dim PresentationFileType As String = "pptx"
    Public downloadspeed As Long = 1000
    Public SaveFileName_2 As String = ""
    Public onln As Long = 1
    Public doct As Long = 0
    Public sprt As Long = 0
    Public pret As Long = 0
    Public edoc As Long = 1
    Public IDNumber As String = ""
    Public ResourceKey As String = ""
    Dim downloaderSTOP As Boolean = False
    Dim constString As String = ""
    Public SavedLinkForRefresh As String = ""
    Public UnknownCount As Integer = 0
    Public CompletedLoadWeb As Boolean = False
    Dim sc As String = ""

    Public appname As String = "G-Drive Linker"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base Form's cleanup runs even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, and the null check covers
            ' a form whose designer created no container.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' A minimized window is hidden outright rather than left in the minimized state.
        If FormWindowState.Minimized = WindowState Then
            Hide()
        End If
        ' Grid adjustment runs on every resize, including the one that hides the form, and any
        ' exception is swallowed so that resizing can never fail.
        Try
            adjustGridSize()
        Catch ex As Exception

        End Try
    End Sub
End Class
