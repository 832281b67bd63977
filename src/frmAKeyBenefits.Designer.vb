<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAKeyBenefits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAKeyBenefits))
        Me.lblBfts = New System.Windows.Forms.Label
        Me.lblOrder = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBfts
        '
        Me.lblBfts.BackColor = System.Drawing.Color.Transparent
        Me.lblBfts.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBfts.ForeColor = System.Drawing.Color.LightYellow
        Me.lblBfts.Location = New System.Drawing.Point(45, 36)
        Me.lblBfts.Name = "lblBfts"
        Me.lblBfts.Size = New System.Drawing.Size(267, 157)
        Me.lblBfts.TabIndex = 0
        Me.lblBfts.Text = "No Activationscreen"
        '
        'lblOrder
        '
        Me.lblOrder.ActiveLinkColor = System.Drawing.Color.White
        Me.lblOrder.AutoSize = True
        Me.lblOrder.BackColor = System.Drawing.Color.Transparent
        Me.lblOrder.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblOrder.LinkColor = System.Drawing.Color.LightCyan
        Me.lblOrder.Location = New System.Drawing.Point(44, 250)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(183, 22)
        Me.lblOrder.TabIndex = 14
        Me.lblOrder.TabStop = True
        Me.lblOrder.Text = "Order Activation Key"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ABQTest.My.Resources.Resources.ppx_click_but3
        Me.PictureBox1.Location = New System.Drawing.Point(233, 243)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 29)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'frmAKeyBenefits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(340, 280)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblOrder)
        Me.Controls.Add(Me.lblBfts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAKeyBenefits"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Activation Benefits"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBfts As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
