''' <summary>
''' Runs a purchase dialog for an activation key. It collects a confirmed e-mail address, shows the
''' serial held in the shared m_oASPair, and lets the user pick a currency. Its behaviour depends on
''' a connectivity flag that a timer keeps current. When online and the address is valid, doDialog
''' writes a PayPal "buy now" form into the embedded browser. The navigation handlers then resize
''' the window as PayPal pages load and show a thank-you page on logout. When offline, the link
''' prints a screen capture of the form instead. Most UI changes funnel through doDialog, which
''' re-runs on e-mail edits, currency changes and connectivity changes.
''' </summary>
Public Class frmAKeyBuy
    Const URL_ORDER As String = "" ' unused
    ''' <summary>
    ''' Starts False, so the offline text is shown until the first timer tick finds a connection.
    ''' </summary>
    Dim m_bPaypalConnection As Boolean = False
    Dim m_oASPair As New clsActivationcodeSerialPair
    Dim m_sCurrency As String
    Dim m_sCountryCode As String
    ''' <summary>
    ''' Written only by doDialog. ValidateEMail reads it to decide whether to store the typed
    ''' address.
    ''' </summary>
    Dim m_bEMailIsValid As Boolean

    ''' <summary>
    ''' Swaps the explanatory text and the link between online mode (order URL) and offline mode
    ''' ("Print this form"). The link is enabled only once the serial is complete, whatever the
    ''' mode.
    ''' </summary>
    Private Sub UpdateInfotext()
        Dim s As String

        If m_bPaypalConnection Then
            s = "Your E-Mail-adress is needed to send you the activationkey and to handle your paypal-payment. " & _
                "It's not given away to third companies nor will you get advertisings or newsletters from " & _
                "BelveNex or DraroNia.com." & vbCrLf & vbCrLf & _
                "After selecting the PayPal-Button, this window becomes a browser-control wich is maximized " & _
                "when the connection to the PayPal Loginpage is established." & vbCrLf & vbCrLf & _
                "If you're afraid of phishing, click the link to 'DraroNia.com' below, " & _
                "which brings up your prefered internetbrowser, follow up 'Activationkey Order' and paste " & _
                "the Serialno. which is already copied to your clipboard."

            txtSerial.Visible = False
            lblSerial.Visible = False

            llblOrder.Text = "http://DraroNia.com/abq/order.htm"
        Else
            s = "This computer is currently not connected to the internet." & vbCrLf & vbCrLf & _
                "To order an activationkey for this computer it is recommended to go to the weblink below on an " & _
                "www-connected computer and type in the serialno manualy. Don't forget to enter an email-adress " & _
                "where you can receive the activationkey."
            txtSerial.Visible = True
            lblSerial.Visible = True

            llblOrder.Text = "Print this form"
        End If

        lbl.Text = s
        If m_oASPair.SerialIsComplete Then
            llblOrder.Enabled = True
        Else
            llblOrder.Enabled = False
        End If

    End Sub


    Private Sub frmBuy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateInfotext()
        ' Both boxes get the stored address, so doDialog's equality test passes for a previously
        ' saved address. Setting the text raises TextChanged, which already runs doDialog here.
        txtMail1.Text = m_oASPair.EMail
        txtMail2.Text = txtMail1.Text
        txtSerial.Text = m_oASPair.SerialNo

        ' These defaults match what rbtEur_CheckedChanged sets, so the first generated form uses
        ' EUR.
        m_sCountryCode = "EU"
        m_sCurrency = "EUR"

    End Sub

    ''' <summary>
    ''' Called on leaving either box. It stores a valid address only when it differs from the saved
    ''' one, then rebuilds through doDialog. Afterwards it refreshes the serial box from the pair.
    ''' </summary>
    Private Sub ValidateEMail()
        If m_bEMailIsValid Then
            If m_oASPair.EMail <> txtMail2.Text Then
                m_oASPair.EMail = txtMail2.Text
                doDialog()
            End If
            txtSerial.Text = m_oASPair.SerialNo
        End If
    End Sub

    Private Sub txtMail1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMail1.Leave
        ValidateEMail()
    End Sub

    Private Sub txtMail2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMail2.Leave
        ValidateEMail()
    End Sub

    Private Sub txtMail1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMail1.TextChanged
        doDialog()
    End Sub

    Private Sub txtMail2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMail2.TextChanged
        doDialog()
    End Sub

    Private Sub doDialog()
        If InStr(txtMail1.Text, "@") > 0 And InStr(txtMail1.Text, ".") > 0 And txtMail1.Text.ToLower = txtMail2.Text.ToLower Then

            m_bEMailIsValid = True

            If m_bPaypalConnection Then
                UpdateInfotext()

                ' Val reads the leading digits of the label and ignores the currency sign, so
                ' "25$" gives 25 and "2910¥" gives 2910.
                Dim iPreis As Integer = Val(lblBetrag.Text)

                rbtEur.Enabled = True
                rbtDollar.Enabled = True
                rbtYen.Enabled = True
                rbtFranken.Enabled = True
                rbtPound.Enabled = True

                lblBetrag.Enabled = True

                ' The serial goes in as item_number, the parsed amount as amount, and the selected
                ' currency and country codes as currency_code and lc. Any later currency change
                ' rebuilds and reloads this page.
                Dim sForm As String = _
                "<html><body marginheight=0 marginwidth=0 leftmargin=0 topmargin=0 rightmargin=0 bottommargin=0>" & _
                "<form action='https://www.paypal.com/cgi-bin/webscr' method='post'>" & _
                "<input type='hidden' name='cmd' value='_xclick'>" & _
                "<input type='hidden' name='business' value='order@draronia.com'>" & _
                "<input type='hidden' name='item_name' value='ABQ-Test'>" & _
                "<input type='hidden' name='item_number' value='" & m_oASPair.SerialNo & "'>" & _
                "<input type='hidden' name='amount' value='" & iPreis.ToString & "'>" & _
                "<input type='hidden' name='no_shipping' value='1'>" & _
                "<input type='hidden' name='return' value='http://draronia.com/paypal/ok.htm'>" & _
                "<input type='hidden' name='cancel_return' value='http://draronia.com/paypal/storno.htm'>" & _
                "<input type='hidden' name='no_note' value='1'>" & _
                "<input type='hidden' name='currency_code' value='" & m_sCurrency & "'>" & _
                "<input type='hidden' name='lc' value='" & m_sCountryCode & "'>" & _
                "<input type='hidden' name='language' value='FR'>" & _
                "<input type='hidden' name='bn' value='PP-BuyNowBF'>" & _
                "<input type='image' src='https://www.paypal.com/en_US/i/btn/x-click-but5.gif' border='0' name='submit' alt='Zahlen Sie mit PayPal - schnell, kostenlos und sicher!'>" & _
                "<img alt='' border='0' src='https://www.paypal.com/en_US/i/scr/pixel.gif' width='1' height='1'>" & _
                "</form>Please wait...<br/>" & _
                "This window will be maximized<br/>" & _
                "when a connection to PayPal is<br/>" & _
                "established and the Loginpage-<br/>download is completed...</body></html>"

                wb.DocumentText = sForm
                wb.Visible = True
                picOrder.Visible = False
            End If

            txtSerial.Enabled = True
            lblSerial.Enabled = True
        Else
            ' Invalid input disables the currency choice and order picture and hides the serial.
            ' UpdateInfotext runs last, so in offline mode it shows the serial controls again.
            m_bEMailIsValid = False

            rbtEur.Enabled = False
            rbtDollar.Enabled = False
            rbtYen.Enabled = False
            rbtFranken.Enabled = False
            rbtPound.Enabled = False

            picOrder.Enabled = False
            picOrder.Image = picOrder.BackgroundImage
            txtSerial.Visible = False
            lblSerial.Visible = False
            lblBetrag.Enabled = False
            UpdateInfotext()
        End If
    End Sub

    Private Sub picOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrder.Click
        ' Stores whatever is in the first box, even when the two boxes differ.
        m_oASPair.EMail = txtMail1.Text
        Me.Close()
    End Sub

    Private Sub txtSerial_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSerial.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then txtSerial.SelectAll()
    End Sub

    Private m_bSelfChanging As Boolean
    ''' <summary>
    ''' Undoes any typing by writing the pair's serial back. Setting Text raises this event again,
    ''' so m_bSelfChanging stops that inner call from recursing.
    ''' </summary>
    Private Sub txtSerial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerial.TextChanged
        If Not m_bSelfChanging Then

            m_bSelfChanging = True
            txtSerial.Text = m_oASPair.SerialNo
            m_bSelfChanging = False

        End If
    End Sub

    Private Sub tmrCheckPpConnection_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCheckPpConnection.Tick
        ' Calls doDialog only when the state flips, so the browser page is not reloaded on every
        ' tick.
        Dim b As Boolean = FGHelpers.IsConnected("draronia.com", 1000)

        If m_bPaypalConnection <> b Then
            m_bPaypalConnection = b
            doDialog()
        End If
    End Sub

    Private Sub wb_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wb.Navigating
        ' Only PayPal URLs are handled. The browser fills the form during the payment pages. A URL
        ' containing "logout" restores the window size, undocks the browser and replaces the page
        ' with a thank-you note.
        If InStr(e.Url.ToString, ".paypal.") <> 0 Then
            If InStr(e.Url.ToString, "logout") <> 0 Then
                Me.WindowState = FormWindowState.Normal
                wb.Dock = DockStyle.None
                wb.DocumentText = "<body>Thank you</body>"
            Else
                wb.Dock = DockStyle.Fill
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maximizing waits for a PayPal page to finish loading, as the text written into the browser
    ''' tells the user.
    ''' </summary>
    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted
        If InStr(e.Url.ToString, ".paypal.") <> 0 Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' Each currency handler sets the display amount, currency and country code, then calls
    ''' doDialog. The amount PayPal receives is parsed back from this label text.
    ''' </summary>
    Private Sub rbtDollar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtDollar.CheckedChanged
        lblBetrag.Text = "25$"
        m_sCurrency = "USD"
        m_sCountryCode = "US"
        doDialog()
    End Sub

    Private Sub rbtFranken_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFranken.CheckedChanged
        lblBetrag.Text = "31sFr"
        m_sCurrency = "CHF"
        m_sCountryCode = "CH"
        doDialog()
    End Sub

    Private Sub rbtEur_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtEur.CheckedChanged
        lblBetrag.Text = "19€"
        m_sCurrency = "EUR"
        m_sCountryCode = "EU"
        doDialog()
    End Sub

    Private Sub rbtYen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtYen.CheckedChanged
        lblBetrag.Text = "2910¥"
        m_sCurrency = "JPY"
        m_sCountryCode = "JP"
        doDialog()
    End Sub

    Private Sub rbtPound_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPound.CheckedChanged
        lblBetrag.Text = "13£"
        m_sCurrency = "GBP"
        m_sCountryCode = "UK"
        doDialog()
    End Sub

    Friend WithEvents docPrint As New Printing.PrintDocument

    Private Sub docPrint_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles docPrint.PrintPage
        ' The page shows the form as it stands, with the e-mail and the serial, on the default printer.
        Dim oBmp As New Bitmap(Me.Width, Me.Height)
        Graphics.FromImage(oBmp).CopyFromScreen(Me.Location, Point.Empty, Me.Size)
        ' The capture is drawn unscaled at the top-left corner of the page margins.
        e.Graphics.DrawImage(oBmp, New Rectangle(e.MarginBounds.Location, oBmp.Size))
    End Sub

    Private Sub llblOrder_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblOrder.LinkClicked
        ' The mode is told apart by the link text set in UpdateInfotext. Both possible texts are
        ' at least five characters long, so Substring(0, 5) does not throw.
        If llblOrder.Text.Substring(0, 5) = "Print" Then
            docPrint.Print()
        Else
            ' The serial is copied first so the user can paste it into the order page that opens
            ' in the default browser.
            Clipboard.SetDataObject(m_oASPair.SerialNo)
            System.Diagnostics.Process.Start(llblOrder.Text)
            llblOrder.LinkVisited = True
        End If
    End Sub

End Class
