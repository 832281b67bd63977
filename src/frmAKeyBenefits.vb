''' <summary>
''' Form that lists benefits of a key and offers a way to buy one: on load it fills a label with the
''' benefit list, and both the order link and the picture open the buy dialog.
''' </summary>
Public Class frmAKeyBenefits
    Private Sub frmBenefits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        s = "- No Activationscreen" & vbCrLf
        s = s & "- Free configurable tests" & vbCrLf
        s = s & "- Multiple Testconfigurations" & vbCrLf
        s = s & "- Full statistical control" & vbCrLf
        s = s & "- Unlimited time" & vbCrLf
        s = s & "- Unlimited tests" & vbCrLf

        lblBfts.Text = s

    End Sub

    Private Sub lblOrder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOrder.LinkClicked
        Me.doBuy()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.doBuy()
    End Sub

    ''' <summary>
    ''' Shows the buy form modally, then closes this form once that dialog is dismissed, whatever
    ''' its result.
    ''' </summary>
    Private Sub doBuy()
        Dim frm As New frmAKeyBuy
        frm.ShowDialog()
        Me.Close()
    End Sub
End Class
