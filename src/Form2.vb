''' <summary>
''' Shows a fixed block of about, license and support text when the form loads, and offers two
''' buttons that each open a web address and then close the form. The form keeps no state of its
''' own. The text is set once in Load, and each button click works on its own, apart from the other
''' button and from the text.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Runs once before the form is first shown, so the text box is already filled when the user
    ''' sees it.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A single multi-line string literal replaces whatever text the box held. The indented
        ' words with parentheses, such as the section headings, are plain characters inside the
        ' literal and not method calls. Line breaks and tabs are kept exactly as written.
        RichTextBox1.Text =
"G-Drive Direct Linker was created to quickly convert Google Drive URL Sharable Links into Direct Download Links.
G-Drive Direct Linker

        Company()
        Sample(Vendor, LLC)
http://www.samplevendor.example/


        Copyright()
G- Drive Direct Linker Copyright
Copyright © 2019-2020 Sample Vendor



All Rights Reserved		
        License()
        SOFTWARE LICENSE
SOFTWARE REPRODUCTION: Purchasing this product entitles you to use the software on one computer. Additional licenses must be purchased for additional computers.  Site License Purchases can be installed on multiple computers, owned by the company, at one location.  This software may not be reproduced in any form, other than making a single backup copy for archival purposes only.  It is explicitly illegal to give away or sell copies of this software.  Federal regulations provide severe fines for illegally copied software.

MANUAL REPRODUCTION: This reference manual may be printed for the use of the holder of this license and may not be reproduced in any other form for any purpose, without prior written approval of Sample Vendor.

CHANGES:  Sample Vendor reserves the right to revise and improve its products at it sees fit.   This publication describes the state of the product on the date shown on the cover, and it may not reflect the product at all times in the future.
UPGRADES AND UPDATES: If this software is being licensed to you as an upgrade or update to previously licensed software, you must destroy or return to Sample Vendor the software previously licensed to you, including any copies resident on your hard drive, within thirty (30) days of the purchase of the upgrade or update.


        Disclaimer()
        SOFTWARE DISCLAIMER
DISCLAIMER: SAMPLE VENDOR DISCLAIMS ANY AND ALL LIABILITY FOR ANY DAMAGES ARISING OUT OF THE USE OR OPERATION, OR INABILITY TO USE THE SOFTWARE. FURTHERMORE, LICENSEE AGREES TO HOLD SAMPLE VENDOR HARMLESS FROM SUCH CLAIMS.	
Sample Vendor makes no warranty, either expressed or implied, as to the fitness of this product for a particular purpose.  All materials are to be considered ‘as-is’, and use of this manual and any included software should be considered as AT YOUR OWN RISK.


        Trademarks()
        Product Trademarks
G-Drive Direct Linker is a trademark of Sample Vendor.
MS-Windows is a registered trademark of Microsoft Corporation.
Google Drive is a registered trademark of Google Corperation.


        Support()
        Product Support
The primary method of support for this product is provided by email.
Email your technical questions to support@samplevendor.example.
Your problem will be replied to as soon as possible."

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Process.Start hands the address to the operating system to open. The form closes only
        ' after this call returns, so an exception here would leave the form open.
        System.Diagnostics.Process.Start("https://www.samplevendor.example/g-drive-linker/")
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Uses the same open-then-close order as Button2, but with a different address.
        System.Diagnostics.Process.Start("https://www.samplevendor.example/download/7923/")
        Me.Close()
    End Sub
End Class
