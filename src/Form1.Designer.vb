Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button3 = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ActivationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObtainGoogleDriveShareLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToShareFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowToSetupGoogleDriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfflineModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DocumentTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OdtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextFormatrtfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDFDocumentpdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlainTexttxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebPagehtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebPagezippedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPUBPublicationepubToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForceToMakeCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpreadsheetTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MicrosoftExcelxlsxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDocumentFormatodsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDFDocumentpdfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebPagehtmlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebPagezipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RequestToCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PresentationTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MicrosoftPowerPointpptxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ODPDocumentodpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDFDocumentpdfToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlainTexttxtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MakeCopyRequestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnableGoogleDocsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadSpeedLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(239, 429)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(67, 23)
        Me.Button3.TabIndex = 17
        Me.Button3.Text = "Test Link"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(204, 353)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(49, 20)
        Me.WebBrowser1.TabIndex = 19
        Me.WebBrowser1.Visible = False
        '
        'ActivationToolStripMenuItem
        '
        Me.ActivationToolStripMenuItem.Name = "ActivationToolStripMenuItem"
        Me.ActivationToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ActivationToolStripMenuItem.Text = "Purchase Full Version"
        Me.ActivationToolStripMenuItem.Visible = False
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SupportToolStripMenuItem.Text = "Support"
        '
        'ObtainGoogleDriveShareLinkToolStripMenuItem
        '
        Me.ObtainGoogleDriveShareLinkToolStripMenuItem.Name = "ObtainGoogleDriveShareLinkToolStripMenuItem"
        Me.ObtainGoogleDriveShareLinkToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ObtainGoogleDriveShareLinkToolStripMenuItem.Text = "Obtain Google Drive Share Link"
        '
        'ToShareFilesToolStripMenuItem
        '
        Me.ToShareFilesToolStripMenuItem.Name = "ToShareFilesToolStripMenuItem"
        Me.ToShareFilesToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ToShareFilesToolStripMenuItem.Text = "Share via Google Drive"
        '
        'HowToSetupGoogleDriveToolStripMenuItem
        '
        Me.HowToSetupGoogleDriveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToShareFilesToolStripMenuItem, Me.ObtainGoogleDriveShareLinkToolStripMenuItem})
        Me.HowToSetupGoogleDriveToolStripMenuItem.Name = "HowToSetupGoogleDriveToolStripMenuItem"
        Me.HowToSetupGoogleDriveToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.HowToSetupGoogleDriveToolStripMenuItem.Text = "How to..."
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1, Me.HowToSetupGoogleDriveToolStripMenuItem, Me.SupportToolStripMenuItem, Me.ActivationToolStripMenuItem1, Me.ActivationToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'ActivationToolStripMenuItem1
        '
        Me.ActivationToolStripMenuItem1.Name = "ActivationToolStripMenuItem1"
        Me.ActivationToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.ActivationToolStripMenuItem1.Text = "Activation"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(120, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteToolStripMenuItem, Me.CopyToolStripMenuItem, Me.CopyListToolStripMenuItem, Me.ClearToolStripMenuItem, Me.ClearListToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CopyListToolStripMenuItem
        '
        Me.CopyListToolStripMenuItem.Name = "CopyListToolStripMenuItem"
        Me.CopyListToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.CopyListToolStripMenuItem.Text = "Copy List"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear List"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(3, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(532, 52)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Link is not valid."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(458, 289)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Copy"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(462, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Paste"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 292)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Direct Download Link:"
        Me.Label2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(128, 289)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(324, 20)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Google Drive Share Link:"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(132, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(324, 20)
        Me.TextBox1.TabIndex = 10
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(815, 24)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleAccountToolStripMenuItem, Me.OfflineModeToolStripMenuItem, Me.ToolStripSeparator2, Me.DocumentTypeToolStripMenuItem, Me.SpreadsheetTypeToolStripMenuItem, Me.PresentationTypeToolStripMenuItem, Me.ToolStripSeparator3, Me.EnableGoogleDocsToolStripMenuItem, Me.ToolStripSeparator4, Me.DownloadSpeedLimitToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'GoogleAccountToolStripMenuItem
        '
        Me.GoogleAccountToolStripMenuItem.Name = "GoogleAccountToolStripMenuItem"
        Me.GoogleAccountToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.GoogleAccountToolStripMenuItem.Text = "Google Account"
        '
        'OfflineModeToolStripMenuItem
        '
        Me.OfflineModeToolStripMenuItem.Checked = True
        Me.OfflineModeToolStripMenuItem.CheckOnClick = True
        Me.OfflineModeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OfflineModeToolStripMenuItem.Name = "OfflineModeToolStripMenuItem"
        Me.OfflineModeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.OfflineModeToolStripMenuItem.Text = "Online Mode"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'DocumentTypeToolStripMenuItem
        '
        Me.DocumentTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocxToolStripMenuItem, Me.OdtToolStripMenuItem, Me.RichTextFormatrtfToolStripMenuItem, Me.PDFDocumentpdfToolStripMenuItem, Me.PlainTexttxtToolStripMenuItem, Me.WebPagehtmlToolStripMenuItem, Me.WebPagezippedToolStripMenuItem, Me.EPUBPublicationepubToolStripMenuItem, Me.ToolStripSeparator6, Me.ForceToMakeCopyToolStripMenuItem})
        Me.DocumentTypeToolStripMenuItem.Name = "DocumentTypeToolStripMenuItem"
        Me.DocumentTypeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DocumentTypeToolStripMenuItem.Text = "Document Type"
        '
        'DocxToolStripMenuItem
        '
        Me.DocxToolStripMenuItem.Checked = True
        Me.DocxToolStripMenuItem.CheckOnClick = True
        Me.DocxToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DocxToolStripMenuItem.Name = "DocxToolStripMenuItem"
        Me.DocxToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.DocxToolStripMenuItem.Text = "Microsoft Word (.docx)"
        '
        'OdtToolStripMenuItem
        '
        Me.OdtToolStripMenuItem.CheckOnClick = True
        Me.OdtToolStripMenuItem.Name = "OdtToolStripMenuItem"
        Me.OdtToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.OdtToolStripMenuItem.Text = "OpenDocument Format (.odt)"
        '
        'RichTextFormatrtfToolStripMenuItem
        '
        Me.RichTextFormatrtfToolStripMenuItem.CheckOnClick = True
        Me.RichTextFormatrtfToolStripMenuItem.Name = "RichTextFormatrtfToolStripMenuItem"
        Me.RichTextFormatrtfToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.RichTextFormatrtfToolStripMenuItem.Text = "Rich Text Format (.rtf)"
        '
        'PDFDocumentpdfToolStripMenuItem
        '
        Me.PDFDocumentpdfToolStripMenuItem.CheckOnClick = True
        Me.PDFDocumentpdfToolStripMenuItem.Name = "PDFDocumentpdfToolStripMenuItem"
        Me.PDFDocumentpdfToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.PDFDocumentpdfToolStripMenuItem.Text = "PDF document (.pdf)"
        '
        'PlainTexttxtToolStripMenuItem
        '
        Me.PlainTexttxtToolStripMenuItem.CheckOnClick = True
        Me.PlainTexttxtToolStripMenuItem.Name = "PlainTexttxtToolStripMenuItem"
        Me.PlainTexttxtToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.PlainTexttxtToolStripMenuItem.Text = "Plain text (.txt)"
        '
        'WebPagehtmlToolStripMenuItem
        '
        Me.WebPagehtmlToolStripMenuItem.CheckOnClick = True
        Me.WebPagehtmlToolStripMenuItem.Name = "WebPagehtmlToolStripMenuItem"
        Me.WebPagehtmlToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.WebPagehtmlToolStripMenuItem.Text = "Web page (.html)"
        '
        'WebPagezippedToolStripMenuItem
        '
        Me.WebPagezippedToolStripMenuItem.CheckOnClick = True
        Me.WebPagezippedToolStripMenuItem.Name = "WebPagezippedToolStripMenuItem"
        Me.WebPagezippedToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.WebPagezippedToolStripMenuItem.Text = "Web page (.zip)"
        '
        'EPUBPublicationepubToolStripMenuItem
        '
        Me.EPUBPublicationepubToolStripMenuItem.CheckOnClick = True
        Me.EPUBPublicationepubToolStripMenuItem.Name = "EPUBPublicationepubToolStripMenuItem"
        Me.EPUBPublicationepubToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.EPUBPublicationepubToolStripMenuItem.Text = "EPUB publication (.epub)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(229, 6)
        '
        'ForceToMakeCopyToolStripMenuItem
        '
        Me.ForceToMakeCopyToolStripMenuItem.CheckOnClick = True
        Me.ForceToMakeCopyToolStripMenuItem.Name = "ForceToMakeCopyToolStripMenuItem"
        Me.ForceToMakeCopyToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ForceToMakeCopyToolStripMenuItem.Text = "Make Copy Request"
        '
        'SpreadsheetTypeToolStripMenuItem
        '
        Me.SpreadsheetTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MicrosoftExcelxlsxToolStripMenuItem, Me.OpenDocumentFormatodsToolStripMenuItem, Me.PDFDocumentpdfToolStripMenuItem1, Me.WebPagehtmlToolStripMenuItem1, Me.WebPagezipToolStripMenuItem, Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem, Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem, Me.ToolStripSeparator7, Me.RequestToCopyToolStripMenuItem})
        Me.SpreadsheetTypeToolStripMenuItem.Name = "SpreadsheetTypeToolStripMenuItem"
        Me.SpreadsheetTypeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.SpreadsheetTypeToolStripMenuItem.Text = "Spreadsheet Type"
        '
        'MicrosoftExcelxlsxToolStripMenuItem
        '
        Me.MicrosoftExcelxlsxToolStripMenuItem.Checked = True
        Me.MicrosoftExcelxlsxToolStripMenuItem.CheckOnClick = True
        Me.MicrosoftExcelxlsxToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MicrosoftExcelxlsxToolStripMenuItem.Name = "MicrosoftExcelxlsxToolStripMenuItem"
        Me.MicrosoftExcelxlsxToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.MicrosoftExcelxlsxToolStripMenuItem.Text = "Microsoft Excel (.xlsx)"
        '
        'OpenDocumentFormatodsToolStripMenuItem
        '
        Me.OpenDocumentFormatodsToolStripMenuItem.CheckOnClick = True
        Me.OpenDocumentFormatodsToolStripMenuItem.Name = "OpenDocumentFormatodsToolStripMenuItem"
        Me.OpenDocumentFormatodsToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.OpenDocumentFormatodsToolStripMenuItem.Text = "OpenDocument format (.ods)"
        '
        'PDFDocumentpdfToolStripMenuItem1
        '
        Me.PDFDocumentpdfToolStripMenuItem1.CheckOnClick = True
        Me.PDFDocumentpdfToolStripMenuItem1.Name = "PDFDocumentpdfToolStripMenuItem1"
        Me.PDFDocumentpdfToolStripMenuItem1.Size = New System.Drawing.Size(358, 22)
        Me.PDFDocumentpdfToolStripMenuItem1.Text = "PDF document (.pdf)"
        '
        'WebPagehtmlToolStripMenuItem1
        '
        Me.WebPagehtmlToolStripMenuItem1.CheckOnClick = True
        Me.WebPagehtmlToolStripMenuItem1.Name = "WebPagehtmlToolStripMenuItem1"
        Me.WebPagehtmlToolStripMenuItem1.Size = New System.Drawing.Size(358, 22)
        Me.WebPagehtmlToolStripMenuItem1.Text = "Web page (.html)"
        '
        'WebPagezipToolStripMenuItem
        '
        Me.WebPagezipToolStripMenuItem.CheckOnClick = True
        Me.WebPagezipToolStripMenuItem.Name = "WebPagezipToolStripMenuItem"
        Me.WebPagezipToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.WebPagezipToolStripMenuItem.Text = "Web page (.zip)"
        '
        'CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem
        '
        Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.CheckOnClick = True
        Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.Name = "CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem"
        Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem.Text = "Comma-separated values (.csv, only on current sheet)"
        '
        'TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem
        '
        Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem.CheckOnClick = True
        Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem.Name = "TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem"
        Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem.Text = "Tab-separated values (.tsv, only on current sheet)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(355, 6)
        '
        'RequestToCopyToolStripMenuItem
        '
        Me.RequestToCopyToolStripMenuItem.Name = "RequestToCopyToolStripMenuItem"
        Me.RequestToCopyToolStripMenuItem.Size = New System.Drawing.Size(358, 22)
        Me.RequestToCopyToolStripMenuItem.Text = "Make Copy Request"
        '
        'PresentationTypeToolStripMenuItem
        '
        Me.PresentationTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MicrosoftPowerPointpptxToolStripMenuItem, Me.ODPDocumentodpToolStripMenuItem, Me.PDFDocumentpdfToolStripMenuItem2, Me.PlainTexttxtToolStripMenuItem1, Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem, Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem, Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem, Me.ToolStripSeparator8, Me.MakeCopyRequestToolStripMenuItem})
        Me.PresentationTypeToolStripMenuItem.Name = "PresentationTypeToolStripMenuItem"
        Me.PresentationTypeToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PresentationTypeToolStripMenuItem.Text = "Presentation Type"
        '
        'MicrosoftPowerPointpptxToolStripMenuItem
        '
        Me.MicrosoftPowerPointpptxToolStripMenuItem.Checked = True
        Me.MicrosoftPowerPointpptxToolStripMenuItem.CheckOnClick = True
        Me.MicrosoftPowerPointpptxToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MicrosoftPowerPointpptxToolStripMenuItem.Name = "MicrosoftPowerPointpptxToolStripMenuItem"
        Me.MicrosoftPowerPointpptxToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.MicrosoftPowerPointpptxToolStripMenuItem.Text = "Microsoft PowerPoint (.pptx)"
        '
        'ODPDocumentodpToolStripMenuItem
        '
        Me.ODPDocumentodpToolStripMenuItem.CheckOnClick = True
        Me.ODPDocumentodpToolStripMenuItem.Name = "ODPDocumentodpToolStripMenuItem"
        Me.ODPDocumentodpToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ODPDocumentodpToolStripMenuItem.Text = "ODP document (.odp)"
        '
        'PDFDocumentpdfToolStripMenuItem2
        '
        Me.PDFDocumentpdfToolStripMenuItem2.CheckOnClick = True
        Me.PDFDocumentpdfToolStripMenuItem2.Name = "PDFDocumentpdfToolStripMenuItem2"
        Me.PDFDocumentpdfToolStripMenuItem2.Size = New System.Drawing.Size(348, 22)
        Me.PDFDocumentpdfToolStripMenuItem2.Text = "PDF document (.pdf)"
        '
        'PlainTexttxtToolStripMenuItem1
        '
        Me.PlainTexttxtToolStripMenuItem1.CheckOnClick = True
        Me.PlainTexttxtToolStripMenuItem1.Name = "PlainTexttxtToolStripMenuItem1"
        Me.PlainTexttxtToolStripMenuItem1.Size = New System.Drawing.Size(348, 22)
        Me.PlainTexttxtToolStripMenuItem1.Text = "Plain text (.txt)"
        '
        'JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem
        '
        Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem.CheckOnClick = True
        Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem.Name = "JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem"
        Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem.Text = "JPEG image (.jpg, only on current slide)"
        '
        'PNGImagepngOnlyOnCurrentSlideToolStripMenuItem
        '
        Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem.CheckOnClick = True
        Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem.Name = "PNGImagepngOnlyOnCurrentSlideToolStripMenuItem"
        Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.PNGImagepngOnlyOnCurrentSlideToolStripMenuItem.Text = "PNG image (.png, only on current slide)"
        '
        'ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem
        '
        Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem.CheckOnClick = True
        Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem.Name = "ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem"
        Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem.Text = "Scalable Vector Graphics (.svg, only on current slide)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(345, 6)
        '
        'MakeCopyRequestToolStripMenuItem
        '
        Me.MakeCopyRequestToolStripMenuItem.Name = "MakeCopyRequestToolStripMenuItem"
        Me.MakeCopyRequestToolStripMenuItem.Size = New System.Drawing.Size(348, 22)
        Me.MakeCopyRequestToolStripMenuItem.Text = "Make Copy Request"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'EnableGoogleDocsToolStripMenuItem
        '
        Me.EnableGoogleDocsToolStripMenuItem.Checked = True
        Me.EnableGoogleDocsToolStripMenuItem.CheckOnClick = True
        Me.EnableGoogleDocsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableGoogleDocsToolStripMenuItem.Name = "EnableGoogleDocsToolStripMenuItem"
        Me.EnableGoogleDocsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.EnableGoogleDocsToolStripMenuItem.Text = "Enable Google Docs"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(190, 6)
        '
        'DownloadSpeedLimitToolStripMenuItem
        '
        Me.DownloadSpeedLimitToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SecondToolStripMenuItem, Me.SecondToolStripMenuItem1, Me.SecondToolStripMenuItem2, Me.SecondToolStripMenuItem3, Me.SecondToolStripMenuItem4, Me.SecondsToolStripMenuItem, Me.ToolStripSeparator5, Me.ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem})
        Me.DownloadSpeedLimitToolStripMenuItem.Name = "DownloadSpeedLimitToolStripMenuItem"
        Me.DownloadSpeedLimitToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DownloadSpeedLimitToolStripMenuItem.Text = "Download Speed Limit"
        '
        'SecondToolStripMenuItem
        '
        Me.SecondToolStripMenuItem.CheckOnClick = True
        Me.SecondToolStripMenuItem.Name = "SecondToolStripMenuItem"
        Me.SecondToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.SecondToolStripMenuItem.Text = "Instant"
        '
        'SecondToolStripMenuItem1
        '
        Me.SecondToolStripMenuItem1.CheckOnClick = True
        Me.SecondToolStripMenuItem1.Name = "SecondToolStripMenuItem1"
        Me.SecondToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.SecondToolStripMenuItem1.Text = "0.5 Seconds"
        '
        'SecondToolStripMenuItem2
        '
        Me.SecondToolStripMenuItem2.Checked = True
        Me.SecondToolStripMenuItem2.CheckOnClick = True
        Me.SecondToolStripMenuItem2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SecondToolStripMenuItem2.Name = "SecondToolStripMenuItem2"
        Me.SecondToolStripMenuItem2.Size = New System.Drawing.Size(232, 22)
        Me.SecondToolStripMenuItem2.Text = "1 Second"
        '
        'SecondToolStripMenuItem3
        '
        Me.SecondToolStripMenuItem3.CheckOnClick = True
        Me.SecondToolStripMenuItem3.Name = "SecondToolStripMenuItem3"
        Me.SecondToolStripMenuItem3.Size = New System.Drawing.Size(232, 22)
        Me.SecondToolStripMenuItem3.Text = "5 Seconds"
        '
        'SecondToolStripMenuItem4
        '
        Me.SecondToolStripMenuItem4.CheckOnClick = True
        Me.SecondToolStripMenuItem4.Name = "SecondToolStripMenuItem4"
        Me.SecondToolStripMenuItem4.Size = New System.Drawing.Size(232, 22)
        Me.SecondToolStripMenuItem4.Text = "10 Seconds"
        '
        'SecondsToolStripMenuItem
        '
        Me.SecondsToolStripMenuItem.CheckOnClick = True
        Me.SecondsToolStripMenuItem.Name = "SecondsToolStripMenuItem"
        Me.SecondsToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.SecondsToolStripMenuItem.Text = "15 Seconds"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(229, 6)
        '
        'ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem
        '
        Me.ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem.Name = "ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem"
        Me.ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ClickHereToLearnMoreAboutDownloadSpeedsAndLockedAccountsToolStripMenuItem.Text = "Learn about download speeds"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(364, 330)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Clear"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(312, 429)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(65, 23)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Clear All"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(462, 429)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(73, 23)
        Me.Button6.TabIndex = 25
        Me.Button6.Text = "Export List"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(383, 429)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(73, 23)
        Me.Button7.TabIndex = 26
        Me.Button7.Text = "Copy List"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Location = New System.Drawing.Point(473, 397)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 28
        Me.Button8.Text = "Add to list"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 158)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Size = New System.Drawing.Size(531, 269)
        Me.DataGridView1.TabIndex = 29
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 129)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(527, 23)
        Me.ProgressBar1.TabIndex = 30
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1, Me.CopyRowToolStripMenuItem, Me.CopyAllToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ExportRowToolStripMenuItem, Me.ExportAllToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(135, 136)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(134, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'CopyRowToolStripMenuItem
        '
        Me.CopyRowToolStripMenuItem.Name = "CopyRowToolStripMenuItem"
        Me.CopyRowToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CopyRowToolStripMenuItem.Text = "Copy Row"
        '
        'CopyAllToolStripMenuItem
        '
        Me.CopyAllToolStripMenuItem.Name = "CopyAllToolStripMenuItem"
        Me.CopyAllToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CopyAllToolStripMenuItem.Text = "Copy All"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ExportRowToolStripMenuItem
        '
        Me.ExportRowToolStripMenuItem.Name = "ExportRowToolStripMenuItem"
        Me.ExportRowToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ExportRowToolStripMenuItem.Text = "Export Row"
        '
        'ExportAllToolStripMenuItem
        '
        Me.ExportAllToolStripMenuItem.Name = "ExportAllToolStripMenuItem"
        Me.ExportAllToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ExportAllToolStripMenuItem.Text = "Export All"
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(143, 429)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(94, 23)
        Me.Button9.TabIndex = 31
        Me.Button9.Text = "Download List"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Red
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label4.Location = New System.Drawing.Point(12, 430)
        Me.Label4.MaximumSize = New System.Drawing.Size(125, 20)
        Me.Label4.MinimumSize = New System.Drawing.Size(125, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 20)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "OFFLINE"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(440, 371)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(67, 23)
        Me.Button10.TabIndex = 33
        Me.Button10.Text = "check v"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(7, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(526, 43)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Link is not valid."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(3, 23)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(233, 201)
        Me.TreeView1.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Tree View"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 33)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button7)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(797, 463)
        Me.SplitContainer1.SplitterDistance = 540
        Me.SplitContainer1.TabIndex = 38
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 5)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TreeView1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label6)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView2)
        Me.SplitContainer2.Size = New System.Drawing.Size(244, 455)
        Me.SplitContainer2.SplitterDistance = 227
        Me.SplitContainer2.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(233, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Folder URLS (folders cannot be downlaoded)"
        '
        'DataGridView2
        '
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 20)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Size = New System.Drawing.Size(230, 196)
        Me.DataGridView2.TabIndex = 35
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 508)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(518, 447)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
