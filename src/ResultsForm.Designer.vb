<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultsForm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintWithDialogButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveEmfButton = New System.Windows.Forms.ToolStripButton()
        Me.tbrWroc = New System.Windows.Forms.ToolStripButton()
        Me.tbrKoment = New System.Windows.Forms.ToolStripButton()
        Me.tbrStyki = New System.Windows.Forms.ToolStripButton()
        Me.tbrExit = New System.Windows.Forms.ToolStripButton()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(0, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(832, 681)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.WaitOnLoad = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(41, 39)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintButton, Me.PrintWithDialogButton, Me.SaveEmfButton, Me.tbrWroc, Me.tbrKoment, Me.tbrStyki, Me.tbrExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(854, 46)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PrintButton
        '
        Me.PrintButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintButton.Image = CType(resources.GetObject("tbrDrukuj.Image"), System.Drawing.Image)
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(45, 43)
        Me.PrintButton.ToolTipText = "Wydruk (drukarka domyślna)"
        '
        'PrintWithDialogButton
        '
        Me.PrintWithDialogButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrintWithDialogButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintWithDialogButton.Image = CType(resources.GetObject("tbrDrukujw.Image"), System.Drawing.Image)
        Me.PrintWithDialogButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintWithDialogButton.Name = "PrintWithDialogButton"
        Me.PrintWithDialogButton.Size = New System.Drawing.Size(45, 43)
        Me.PrintWithDialogButton.Text = "ToolStripButton2"
        Me.PrintWithDialogButton.ToolTipText = "Wydruk (dowolna drukarka)"
        '
        'SaveEmfButton
        '
        Me.SaveEmfButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveEmfButton.Image = CType(resources.GetObject("tbrZapiszEMF.Image"), System.Drawing.Image)
        Me.SaveEmfButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveEmfButton.Name = "SaveEmfButton"
        Me.SaveEmfButton.Size = New System.Drawing.Size(45, 43)
        Me.SaveEmfButton.Text = "ToolStripButton3"
        Me.SaveEmfButton.ToolTipText = "Zapisz w formacie EMF"
        '
        'tbrWroc
        '
        Me.tbrWroc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrWroc.Image = CType(resources.GetObject("tbrWroc.Image"), System.Drawing.Image)
        Me.tbrWroc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrWroc.Name = "tbrWroc"
        Me.tbrWroc.Size = New System.Drawing.Size(45, 43)
        Me.tbrWroc.Text = "ToolStripButton4"
        Me.tbrWroc.ToolTipText = "Powrót"
        '
        'tbrKoment
        '
        Me.tbrKoment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrKoment.Image = CType(resources.GetObject("tbrKoment.Image"), System.Drawing.Image)
        Me.tbrKoment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrKoment.Name = "tbrKoment"
        Me.tbrKoment.Size = New System.Drawing.Size(45, 43)
        Me.tbrKoment.Text = "ToolStripButton5"
        Me.tbrKoment.ToolTipText = "Nagłówki"
        '
        'tbrStyki
        '
        Me.tbrStyki.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrStyki.Enabled = False
        Me.tbrStyki.Image = CType(resources.GetObject("tbrStyki.Image"), System.Drawing.Image)
        Me.tbrStyki.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrStyki.Name = "tbrStyki"
        Me.tbrStyki.Size = New System.Drawing.Size(45, 43)
        Me.tbrStyki.Visible = False
        '
        'tbrExit
        '
        Me.tbrExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrExit.Image = CType(resources.GetObject("tbrExit.Image"), System.Drawing.Image)
        Me.tbrExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrExit.Name = "tbrExit"
        Me.tbrExit.Size = New System.Drawing.Size(45, 43)
        Me.tbrExit.ToolTipText = "Koniec"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 100
        Me.VScrollBar1.Location = New System.Drawing.Point(835, 49)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(19, 453)
        Me.VScrollBar1.SmallChange = 10
        Me.VScrollBar1.TabIndex = 3
        '
        'ResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 493)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ResultsForm"
        Me.Text = "Kasety Seltanix"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintWithDialogButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveEmfButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrWroc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrKoment As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents tbrStyki As System.Windows.Forms.ToolStripButton
End Class
