Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents OdtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextFormatrtfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDFDocumentpdfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlainTexttxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebPagehtmlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebPagezippedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPUBPublicationepubToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpreadsheetTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MicrosoftExcelxlsxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDocumentFormatodsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDFDocumentpdfToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebPagehtmlToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebPagezipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommaseparatedValuescsvOnlyOnCurrentSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabseparatedValuestsvOnlyOnCurrentSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PresentationTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MicrosoftPowerPointpptxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ODPDocumentodpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDFDocumentpdfToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlainTexttxtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JPEGImagejpgOnlyOnCurrentSlideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PNGImagepngOnlyOnCurrentSlideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalableVectorGraphicssvgOnlyOnCurrentSlideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnableGoogleDocsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label6 As Label
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Label7 As Label
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents DownloadSpeedLimitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents SecondToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents SecondsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
End Class
