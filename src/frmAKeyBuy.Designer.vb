<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAKeyBuy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAKeyBuy))
        Me.txtMail1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMail2 = New System.Windows.Forms.TextBox
        Me.lbl = New System.Windows.Forms.Label
        Me.picOrder = New System.Windows.Forms.PictureBox
        Me.lblSerial = New System.Windows.Forms.Label
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.tmrCheckPpConnection = New System.Windows.Forms.Timer(Me.components)
        Me.wb = New System.Windows.Forms.WebBrowser
        Me.rbtDollar = New System.Windows.Forms.RadioButton
        Me.rbtEur = New System.Windows.Forms.RadioButton
        Me.rbtFranken = New System.Windows.Forms.RadioButton
        Me.rbtYen = New System.Windows.Forms.RadioButton
        Me.lblBetrag = New System.Windows.Forms.Label
        Me.rbtPound = New System.Windows.Forms.RadioButton
        Me.llblOrder = New System.Windows.Forms.LinkLabel
        CType(Me.picOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMail1
        '
        Me.txtMail1.Location = New System.Drawing.Point(144, 27)
        Me.txtMail1.Name = "txtMail1"
        Me.txtMail1.ShortcutsEnabled = False
        Me.txtMail1.Size = New System.Drawing.Size(150, 20)
        Me.txtMail1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightCyan
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter E-Mail Adress:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightCyan
        Me.Label2.Location = New System.Drawing.Point(12, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Re-Enter E-Mail-Adress"
        '
        'txtMail2
        '
        Me.txtMail2.Location = New System.Drawing.Point(144, 54)
        Me.txtMail2.Name = "txtMail2"
        Me.txtMail2.ShortcutsEnabled = False
        Me.txtMail2.Size = New System.Drawing.Size(150, 20)
        Me.txtMail2.TabIndex = 5
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.ForeColor = System.Drawing.Color.LightCyan
        Me.lbl.Location = New System.Drawing.Point(12, 88)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(282, 165)
        Me.lbl.TabIndex = 6
        Me.lbl.Text = "Your E-Mail-adress is needed to send you the activation-key and to handle your pa" & _
            "ypal-payment. It's not given away to third-parties nor will you get advertisings" & _
            " or newsletters from BelveNex"
        '
        'picOrder
        '
        Me.picOrder.BackgroundImage = CType(resources.GetObject("picOrder.BackgroundImage"), System.Drawing.Image)
        Me.picOrder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOrder.Enabled = False
        Me.picOrder.Image = CType(resources.GetObject("picOrder.Image"), System.Drawing.Image)
        Me.picOrder.InitialImage = Nothing
        Me.picOrder.Location = New System.Drawing.Point(144, 312)
        Me.picOrder.Name = "picOrder"
        Me.picOrder.Size = New System.Drawing.Size(150, 52)
        Me.picOrder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOrder.TabIndex = 7
        Me.picOrder.TabStop = False
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.BackColor = System.Drawing.Color.Transparent
        Me.lblSerial.Enabled = False
        Me.lblSerial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSerial.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerial.ForeColor = System.Drawing.Color.LightCyan
        Me.lblSerial.Location = New System.Drawing.Point(12, 291)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(134, 12)
        Me.lblSerial.TabIndex = 8
        Me.lblSerial.Text = "Your Serialno only for this PC:"
        '
        'txtSerial
        '
        Me.txtSerial.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtSerial.Enabled = False
        Me.txtSerial.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerial.Location = New System.Drawing.Point(144, 288)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(150, 18)
        Me.txtSerial.TabIndex = 9
        '
        'tmrCheckPpConnection
        '
        Me.tmrCheckPpConnection.Enabled = True
        Me.tmrCheckPpConnection.Interval = 3000
        '
        'wb
        '
        Me.wb.Location = New System.Drawing.Point(144, 312)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.ScrollBarsEnabled = False
        Me.wb.Size = New System.Drawing.Size(150, 53)
        Me.wb.TabIndex = 10
        Me.wb.Visible = False
        '
        'rbtDollar
        '
        Me.rbtDollar.AutoSize = True
        Me.rbtDollar.BackColor = System.Drawing.Color.Transparent
        Me.rbtDollar.Enabled = False
        Me.rbtDollar.ForeColor = System.Drawing.Color.LightCyan
        Me.rbtDollar.Location = New System.Drawing.Point(52, 312)
        Me.rbtDollar.Name = "rbtDollar"
        Me.rbtDollar.Size = New System.Drawing.Size(31, 17)
        Me.rbtDollar.TabIndex = 0
        Me.rbtDollar.Text = "$"
        Me.rbtDollar.UseVisualStyleBackColor = False
        '
        'rbtEur
        '
        Me.rbtEur.AutoSize = True
        Me.rbtEur.BackColor = System.Drawing.Color.Transparent
        Me.rbtEur.Checked = True
        Me.rbtEur.Enabled = False
        Me.rbtEur.ForeColor = System.Drawing.Color.LightCyan
        Me.rbtEur.Location = New System.Drawing.Point(15, 312)
        Me.rbtEur.Name = "rbtEur"
        Me.rbtEur.Size = New System.Drawing.Size(31, 17)
        Me.rbtEur.TabIndex = 1
        Me.rbtEur.TabStop = True
        Me.rbtEur.Text = "€"
        Me.rbtEur.UseVisualStyleBackColor = False
        '
        'rbtFranken
        '
        Me.rbtFranken.AutoSize = True
        Me.rbtFranken.BackColor = System.Drawing.Color.Transparent
        Me.rbtFranken.Enabled = False
        Me.rbtFranken.ForeColor = System.Drawing.Color.LightCyan
        Me.rbtFranken.Location = New System.Drawing.Point(89, 312)
        Me.rbtFranken.Name = "rbtFranken"
        Me.rbtFranken.Size = New System.Drawing.Size(39, 17)
        Me.rbtFranken.TabIndex = 11
        Me.rbtFranken.Text = "sFr"
        Me.rbtFranken.UseVisualStyleBackColor = False
        '
        'rbtYen
        '
        Me.rbtYen.AutoSize = True
        Me.rbtYen.BackColor = System.Drawing.Color.Transparent
        Me.rbtYen.Enabled = False
        Me.rbtYen.ForeColor = System.Drawing.Color.LightCyan
        Me.rbtYen.Location = New System.Drawing.Point(15, 335)
        Me.rbtYen.Name = "rbtYen"
        Me.rbtYen.Size = New System.Drawing.Size(31, 17)
        Me.rbtYen.TabIndex = 12
        Me.rbtYen.Text = "¥"
        Me.rbtYen.UseVisualStyleBackColor = False
        '
        'lblBetrag
        '
        Me.lblBetrag.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblBetrag.BackColor = System.Drawing.Color.Transparent
        Me.lblBetrag.Enabled = False
        Me.lblBetrag.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBetrag.ForeColor = System.Drawing.Color.White
        Me.lblBetrag.Location = New System.Drawing.Point(52, 343)
        Me.lblBetrag.Name = "lblBetrag"
        Me.lblBetrag.Size = New System.Drawing.Size(86, 22)
        Me.lblBetrag.TabIndex = 13
        Me.lblBetrag.Text = "19€"
        Me.lblBetrag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbtPound
        '
        Me.rbtPound.AutoSize = True
        Me.rbtPound.BackColor = System.Drawing.Color.Transparent
        Me.rbtPound.Enabled = False
        Me.rbtPound.ForeColor = System.Drawing.Color.LightCyan
        Me.rbtPound.Location = New System.Drawing.Point(15, 358)
        Me.rbtPound.Name = "rbtPound"
        Me.rbtPound.Size = New System.Drawing.Size(31, 17)
        Me.rbtPound.TabIndex = 14
        Me.rbtPound.Text = "£"
        Me.rbtPound.UseVisualStyleBackColor = False
        '
        'llblOrder
        '
        Me.llblOrder.AutoSize = True
        Me.llblOrder.BackColor = System.Drawing.Color.Transparent
        Me.llblOrder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblOrder.LinkColor = System.Drawing.Color.LightCyan
        Me.llblOrder.Location = New System.Drawing.Point(12, 269)
        Me.llblOrder.Name = "llblOrder"
        Me.llblOrder.Size = New System.Drawing.Size(201, 16)
        Me.llblOrder.TabIndex = 15
        Me.llblOrder.TabStop = True
        Me.llblOrder.Text = "http://www.DraroNia.com/abq"
        '
        'frmAKeyBuy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(308, 390)
        Me.Controls.Add(Me.wb)
        Me.Controls.Add(Me.llblOrder)
        Me.Controls.Add(Me.rbtPound)
        Me.Controls.Add(Me.lblBetrag)
        Me.Controls.Add(Me.rbtYen)
        Me.Controls.Add(Me.rbtFranken)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.lblSerial)
        Me.Controls.Add(Me.picOrder)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.txtMail2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMail1)
        Me.Controls.Add(Me.rbtEur)
        Me.Controls.Add(Me.rbtDollar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAKeyBuy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Buy Activation Key"
        CType(Me.picOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMail2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents picOrder As System.Windows.Forms.PictureBox
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents tmrCheckPpConnection As System.Windows.Forms.Timer
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents rbtDollar As System.Windows.Forms.RadioButton
    Friend WithEvents rbtEur As System.Windows.Forms.RadioButton
    Friend WithEvents rbtFranken As System.Windows.Forms.RadioButton
    Friend WithEvents rbtYen As System.Windows.Forms.RadioButton
    Friend WithEvents lblBetrag As System.Windows.Forms.Label
    Friend WithEvents rbtPound As System.Windows.Forms.RadioButton
    Friend WithEvents llblOrder As System.Windows.Forms.LinkLabel
End Class
