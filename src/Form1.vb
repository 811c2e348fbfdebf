Imports System.Web.Services.Protocols


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any handler bound with a Handles clause attaches when the designer
    ''' assigns this item and detaches if it is reassigned.
    ''' </summary>
    Friend WithEvents ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' This worker's events follow the same threading rule as BackgroundWorker1: no control access
    ''' inside DoWork.
    ''' </summary>
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ForceToMakeCopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents RequestToCopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents MakeCopyRequestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoogleAccountToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Declared without New, so it stays Nothing until some code assigns a list, and adding to or
    ''' enumerating it before then throws.
    ''' </summary>
    Public meshLstL As List(Of String)

    ''' <summary>
    ''' Starts as Nothing, not an empty string, until a value is assigned.
    ''' </summary>
    Private LastSavedFolder As String

    Private ErrorResponseWeb As String
    ''' <summary>
    ''' Defaults to False until set, and being Public it can be read or changed from other classes.
    ''' </summary>
    Public DownloadCompleted As Boolean
    ''' <summary>
    ''' An Int64 starting at zero, so it holds counts well past the Int32 limit of 2,147,483,647.
    ''' </summary>
    Public cntDown As Int64
End Class
