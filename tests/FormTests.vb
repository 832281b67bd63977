Imports System.Drawing.Printing
Imports System.Reflection
Imports Microsoft.Win32
Imports ABQTest

Public Class FormTests
    Private Shared Sub Raise(ByVal oForm As Form, ByVal sHandler As String, ByVal e As EventArgs)
        oForm.GetType().GetMethod(sHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oForm, {Nothing, e})
    End Sub

    <Fact>
    Public Sub OrderFormPrintsItselfWithTheSerial()
        Dim oPair As New clsActivationcodeSerialPair With {.RegistryKey = "HKEY_CURRENT_USER\Software\SOFTNESS\ABQ-Test-UnitTests", .ProductID = "AB"}
        oPair.EMail = "jane.doe@example.org"
        Using frm As New frmAKeyBuy
            frm.Show()
            Application.DoEvents()
            Assert.Equal("Print this form", frm.llblOrder.Text)
            Assert.True(frm.llblOrder.Enabled)
            Assert.Equal(oPair.SerialNo, frm.txtSerial.Text)
            frm.docPrint.PrintController = New PreviewPrintController
            Raise(frm, "llblOrder_LinkClicked", Nothing)
            Dim aPages As PreviewPageInfo() = CType(frm.docPrint.PrintController, PreviewPrintController).GetPreviewPageInfo()
            Assert.Single(aPages)
            ' The page holds the form's picture: the serial box, text and all, stands where the form has it.
            Dim oForm As New Bitmap(frm.Width, frm.Height)
            Graphics.FromImage(oForm).CopyFromScreen(frm.Location, Point.Empty, frm.Size)
            Dim pSerial As Point = frm.PointToScreen(frm.txtSerial.Location) - New Size(frm.Location)
            Dim oPage As New Bitmap(aPages(0).Image)

            Dim pMargin As New Point(frm.docPrint.DefaultPageSettings.Margins.Left, frm.docPrint.DefaultPageSettings.Margins.Top)
            For x As Integer = pSerial.X To pSerial.X + frm.txtSerial.Width - 1
                For y As Integer = pSerial.Y To pSerial.Y + frm.txtSerial.Height - 1
                    Assert.Equal(oForm.GetPixel(x, y), oPage.GetPixel(pMargin.X + x, pMargin.Y + y))
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DroppedSetupFilesAreCopiedAndListed()
        ChDir(Application.StartupPath)
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "abqdrop-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        File.WriteAllText(Path.Combine(sFolder, "DROPPED.TCF"), "<clsABQConfig />")
        File.WriteAllText(Path.Combine(sFolder, "DROPPED2.TCF"), "<clsABQConfig />")
        Try
            Using frm As New frmStart
                ' A path of this machine, and one written with backslashes.
                Dim oData As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(sFolder, "DROPPED.TCF"), sFolder & "\DROPPED2.TCF"})
                Raise(frm, "lstTestConfigs_DragDrop", New DragEventArgs(oData, 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                Assert.True(File.Exists(Path.Combine(Application.StartupPath, "DROPPED.TCF")))
                Assert.True(File.Exists(Path.Combine(Application.StartupPath, "DROPPED2.TCF")))
                Assert.Contains("DROPPED", frm.lstTestConfigs.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                Assert.Contains("DROPPED2", frm.lstTestConfigs.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            End Using
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "DROPPED.TCF"))
            File.Delete(Path.Combine(Application.StartupPath, "DROPPED2.TCF"))
        End Try
    End Sub

    <Fact>
    Public Sub WebsiteLinkCopiesTheSerialAndOpensTheBrowser()
        Dim oPair As New clsActivationcodeSerialPair With {.RegistryKey = "HKEY_CURRENT_USER\Software\SOFTNESS\ABQ-Test-UnitTests", .ProductID = "AB"}
        oPair.Create()
        ' The browser is a script that writes down the address it is handed.
        Dim sOpened As String = Path.GetTempFileName()
        Dim sBrowser As String = sOpened & ".sh"
        File.WriteAllText(sBrowser, "#!/bin/sh" & vbLf & "echo ""$1"" > " & sOpened & vbLf)
        Shell("chmod +x " & sBrowser, AppWinStyle.Hide, True)
        Dim sOld As String = Environment.GetEnvironmentVariable("BROWSER")
        Environment.SetEnvironmentVariable("BROWSER", sBrowser)
        Try
            Using frm As New frmAKeyMain
                Raise(frm, "lblWebsite_LinkClicked", Nothing)
                Assert.Equal(oPair.SerialNo, Clipboard.GetText())
            End Using
            For i As Integer = 1 To 100
                If New FileInfo(sOpened).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://downloads.example/abq", File.ReadAllText(sOpened).Trim())
        Finally
            Environment.SetEnvironmentVariable("BROWSER", sOld)
            File.Delete(sOpened)
            File.Delete(sBrowser)
        End Try
    End Sub
End Class
