<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAKeyMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAKeyMain))
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblStarts = New System.Windows.Forms.Label()
        Me.lblOnline = New System.Windows.Forms.Label()
        Me.lblActivated = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.txtActivationcode = New System.Windows.Forms.MaskedTextBox()
        Me.lblActivationKey = New System.Windows.Forms.Label()
        Me.lblWebsite = New System.Windows.Forms.LinkLabel()
        Me.picPaypal = New System.Windows.Forms.PictureBox()
        Me.lblExit = New System.Windows.Forms.LinkLabel()
        Me.lblOrder = New System.Windows.Forms.LinkLabel()
        Me.lblStart = New System.Windows.Forms.LinkLabel()
        Me.lblBenefits = New System.Windows.Forms.LinkLabel()
        Me.tmrWait4AC = New System.Windows.Forms.Timer(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.picPaypal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.BackColor = System.Drawing.Color.Transparent
        Me.lblProduct.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.ForeColor = System.Drawing.Color.White
        Me.lblProduct.Location = New System.Drawing.Point(195, 42)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(316, 72)
        Me.lblProduct.TabIndex = 0
        Me.lblProduct.Text = "lblProduct"
        '
        'lblStarts
        '
        Me.lblStarts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStarts.BackColor = System.Drawing.Color.Transparent
        Me.lblStarts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStarts.ForeColor = System.Drawing.Color.White
        Me.lblStarts.Location = New System.Drawing.Point(506, 374)
        Me.lblStarts.Name = "lblStarts"
        Me.lblStarts.Size = New System.Drawing.Size(66, 14)
        Me.lblStarts.TabIndex = 1
        Me.lblStarts.Text = "Starts"
        Me.lblStarts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOnline
        '
        Me.lblOnline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOnline.BackColor = System.Drawing.Color.Transparent
        Me.lblOnline.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnline.ForeColor = System.Drawing.Color.White
        Me.lblOnline.Location = New System.Drawing.Point(506, 388)
        Me.lblOnline.Name = "lblOnline"
        Me.lblOnline.Size = New System.Drawing.Size(66, 14)
        Me.lblOnline.TabIndex = 2
        Me.lblOnline.Text = "online"
        Me.lblOnline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActivated
        '
        Me.lblActivated.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActivated.BackColor = System.Drawing.Color.Transparent
        Me.lblActivated.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivated.ForeColor = System.Drawing.Color.White
        Me.lblActivated.Location = New System.Drawing.Point(506, 403)
        Me.lblActivated.Name = "lblActivated"
        Me.lblActivated.Size = New System.Drawing.Size(66, 14)
        Me.lblActivated.TabIndex = 3
        Me.lblActivated.Text = "UnActivated"
        Me.lblActivated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(204, 126)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(45, 14)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Version"
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.BackColor = System.Drawing.Color.Transparent
        Me.lblSerial.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerial.ForeColor = System.Drawing.Color.White
        Me.lblSerial.Location = New System.Drawing.Point(-1, 412)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(47, 14)
        Me.lblSerial.TabIndex = 5
        Me.lblSerial.Text = "SerialNo"
        Me.lblSerial.Visible = False
        '
        'txtActivationcode
        '
        Me.txtActivationcode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationcode.Location = New System.Drawing.Point(325, 291)
        Me.txtActivationcode.Mask = "aaaa-aaaa-aaaa-aaaa-aaaa"
        Me.txtActivationcode.Name = "txtActivationcode"
        Me.txtActivationcode.Size = New System.Drawing.Size(175, 20)
        Me.txtActivationcode.TabIndex = 6
        Me.txtActivationcode.Visible = False
        '
        'lblActivationKey
        '
        Me.lblActivationKey.AutoSize = True
        Me.lblActivationKey.BackColor = System.Drawing.Color.Transparent
        Me.lblActivationKey.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationKey.ForeColor = System.Drawing.Color.LightCyan
        Me.lblActivationKey.Location = New System.Drawing.Point(107, 287)
        Me.lblActivationKey.Name = "lblActivationKey"
        Me.lblActivationKey.Size = New System.Drawing.Size(134, 22)
        Me.lblActivationKey.TabIndex = 7
        Me.lblActivationKey.Text = "Activation Key:"
        Me.lblActivationKey.Visible = False
        '
        'lblWebsite
        '
        Me.lblWebsite.ActiveLinkColor = System.Drawing.Color.White
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lblWebsite.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.ForeColor = System.Drawing.Color.White
        Me.lblWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblWebsite.LinkColor = System.Drawing.Color.LightCyan
        Me.lblWebsite.Location = New System.Drawing.Point(107, 334)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(193, 22)
        Me.lblWebsite.TabIndex = 8
        Me.lblWebsite.TabStop = True
        Me.lblWebsite.Text = "Visit Product Website"
        '
        'picPaypal
        '
        Me.picPaypal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPaypal.Image = My.Resources.Resources.paypal
        Me.picPaypal.Location = New System.Drawing.Point(325, 233)
        Me.picPaypal.Name = "picPaypal"
        Me.picPaypal.Size = New System.Drawing.Size(150, 52)
        Me.picPaypal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPaypal.TabIndex = 10
        Me.picPaypal.TabStop = False
        '
        'lblExit
        '
        Me.lblExit.AutoSize = True
        Me.lblExit.BackColor = System.Drawing.Color.Transparent
        Me.lblExit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblExit.LinkColor = System.Drawing.Color.White
        Me.lblExit.Location = New System.Drawing.Point(566, -2)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(18, 19)
        Me.lblExit.TabIndex = 12
        Me.lblExit.TabStop = True
        Me.lblExit.Text = "x"
        '
        'lblOrder
        '
        Me.lblOrder.ActiveLinkColor = System.Drawing.Color.White
        Me.lblOrder.AutoSize = True
        Me.lblOrder.BackColor = System.Drawing.Color.Transparent
        Me.lblOrder.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOrder.LinkColor = System.Drawing.Color.LightCyan
        Me.lblOrder.Location = New System.Drawing.Point(107, 240)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(183, 22)
        Me.lblOrder.TabIndex = 13
        Me.lblOrder.TabStop = True
        Me.lblOrder.Text = "Order Activation Key"
        '
        'lblStart
        '
        Me.lblStart.ActiveLinkColor = System.Drawing.Color.White
        Me.lblStart.AutoSize = True
        Me.lblStart.BackColor = System.Drawing.Color.Transparent
        Me.lblStart.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.Color.White
        Me.lblStart.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblStart.LinkColor = System.Drawing.Color.LightCyan
        Me.lblStart.Location = New System.Drawing.Point(107, 381)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(218, 22)
        Me.lblStart.TabIndex = 14
        Me.lblStart.TabStop = True
        Me.lblStart.Text = "Start unactivated product"
        '
        'lblBenefits
        '
        Me.lblBenefits.ActiveLinkColor = System.Drawing.Color.White
        Me.lblBenefits.AutoSize = True
        Me.lblBenefits.BackColor = System.Drawing.Color.Transparent
        Me.lblBenefits.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenefits.ForeColor = System.Drawing.Color.White
        Me.lblBenefits.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblBenefits.LinkColor = System.Drawing.Color.LightCyan
        Me.lblBenefits.Location = New System.Drawing.Point(107, 193)
        Me.lblBenefits.Name = "lblBenefits"
        Me.lblBenefits.Size = New System.Drawing.Size(170, 22)
        Me.lblBenefits.TabIndex = 15
        Me.lblBenefits.TabStop = True
        Me.lblBenefits.Text = "Activation-benefits "
        '
        'tmrWait4AC
        '
        Me.tmrWait4AC.Enabled = True
        Me.tmrWait4AC.Interval = 2000
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Image = My.Resources.Resources.abqlogo
        Me.PicLogo.Location = New System.Drawing.Point(12, 13)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(124, 127)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 16
        Me.PicLogo.TabStop = False
        '
        'frmAKeyMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(584, 426)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblBenefits)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.lblOrder)
        Me.Controls.Add(Me.lblExit)
        Me.Controls.Add(Me.picPaypal)
        Me.Controls.Add(Me.lblWebsite)
        Me.Controls.Add(Me.lblActivationKey)
        Me.Controls.Add(Me.txtActivationcode)
        Me.Controls.Add(Me.lblSerial)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblActivated)
        Me.Controls.Add(Me.lblOnline)
        Me.Controls.Add(Me.lblStarts)
        Me.Controls.Add(Me.lblProduct)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAKeyMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activation"
        CType(Me.picPaypal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblStarts As System.Windows.Forms.Label
    Friend WithEvents lblOnline As System.Windows.Forms.Label
    Friend WithEvents lblActivated As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents txtActivationcode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblActivationKey As System.Windows.Forms.Label
    Friend WithEvents lblWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents picPaypal As System.Windows.Forms.PictureBox
    Friend WithEvents lblExit As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents lblStart As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBenefits As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrWait4AC As System.Windows.Forms.Timer
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox

End Class
