<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BP_KDane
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
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.lblScheme = New System.Windows.Forms.Label()
        Me.cboScheme = New System.Windows.Forms.ComboBox()
        Me.lblL = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.lblBkas = New System.Windows.Forms.Label()
        Me.txtBkas = New System.Windows.Forms.TextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.cboHeight = New System.Windows.Forms.ComboBox()
        Me.cboUgie = New System.Windows.Forms.ComboBox()
        Me.lblSteel = New System.Windows.Forms.Label()
        Me.chkS250 = New System.Windows.Forms.CheckBox()
        Me.chkS280 = New System.Windows.Forms.CheckBox()
        Me.chkS320 = New System.Windows.Forms.CheckBox()
        Me.chkS350 = New System.Windows.Forms.CheckBox()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblSuction = New System.Windows.Forms.Label()
        Me.lblChar = New System.Windows.Forms.Label()
        Me.txtQcharNP = New System.Windows.Forms.TextBox()
        Me.txtQcharPS = New System.Windows.Forms.TextBox()
        Me.lblDesign = New System.Windows.Forms.Label()
        Me.txtDesignPressure = New System.Windows.Forms.TextBox()
        Me.txtDesignSuction = New System.Windows.Forms.TextBox()
        Me.lblS1 = New System.Windows.Forms.Label()
        Me.txtS1 = New System.Windows.Forms.TextBox()
        Me.chkReduk = New System.Windows.Forms.CheckBox()
        Me.txtRedukmm = New System.Windows.Forms.TextBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.lblThickness = New System.Windows.Forms.Label()
        Me.cboThickness = New System.Windows.Forms.ComboBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(12, 15)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.TabIndex = 0
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.Location = New System.Drawing.Point(230, 12)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(130, 21)
        Me.cboLanguage.TabIndex = 1
        '
        'lblScheme
        '
        Me.lblScheme.AutoSize = True
        Me.lblScheme.Location = New System.Drawing.Point(12, 45)
        Me.lblScheme.Name = "lblScheme"
        Me.lblScheme.TabIndex = 2
        '
        'cboScheme
        '
        Me.cboScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScheme.Location = New System.Drawing.Point(230, 42)
        Me.cboScheme.Name = "cboScheme"
        Me.cboScheme.Size = New System.Drawing.Size(130, 21)
        Me.cboScheme.TabIndex = 3
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.Location = New System.Drawing.Point(12, 75)
        Me.lblL.Name = "lblL"
        Me.lblL.TabIndex = 4
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(230, 72)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(130, 20)
        Me.txtL.TabIndex = 5
        '
        'lblB
        '
        Me.lblB.AutoSize = True
        Me.lblB.Location = New System.Drawing.Point(12, 105)
        Me.lblB.Name = "lblB"
        Me.lblB.TabIndex = 6
        '
        'txtB
        '
        Me.txtB.Location = New System.Drawing.Point(230, 102)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(130, 20)
        Me.txtB.TabIndex = 7
        '
        'lblBkas
        '
        Me.lblBkas.AutoSize = True
        Me.lblBkas.Location = New System.Drawing.Point(12, 135)
        Me.lblBkas.Name = "lblBkas"
        Me.lblBkas.TabIndex = 8
        '
        'txtBkas
        '
        Me.txtBkas.Location = New System.Drawing.Point(230, 132)
        Me.txtBkas.Name = "txtBkas"
        Me.txtBkas.Size = New System.Drawing.Size(130, 20)
        Me.txtBkas.TabIndex = 9
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(12, 165)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.TabIndex = 10
        '
        'cboHeight
        '
        Me.cboHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeight.Location = New System.Drawing.Point(230, 162)
        Me.cboHeight.Name = "cboHeight"
        Me.cboHeight.Size = New System.Drawing.Size(130, 21)
        Me.cboHeight.TabIndex = 11
        '
        'cboUgie
        '
        Me.cboUgie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUgie.Location = New System.Drawing.Point(12, 192)
        Me.cboUgie.Name = "cboUgie"
        Me.cboUgie.Size = New System.Drawing.Size(348, 21)
        Me.cboUgie.TabIndex = 12
        '
        'lblSteel
        '
        Me.lblSteel.AutoSize = True
        Me.lblSteel.Location = New System.Drawing.Point(12, 225)
        Me.lblSteel.Name = "lblSteel"
        Me.lblSteel.TabIndex = 13
        '
        'chkS250
        '
        Me.chkS250.Location = New System.Drawing.Point(12, 248)
        Me.chkS250.Name = "chkS250"
        Me.chkS250.Size = New System.Drawing.Size(80, 20)
        Me.chkS250.TabIndex = 14
        Me.chkS250.Text = "S250"
        '
        'chkS280
        '
        Me.chkS280.Location = New System.Drawing.Point(96, 248)
        Me.chkS280.Name = "chkS280"
        Me.chkS280.Size = New System.Drawing.Size(80, 20)
        Me.chkS280.TabIndex = 15
        Me.chkS280.Text = "S280"
        '
        'chkS320
        '
        Me.chkS320.Location = New System.Drawing.Point(180, 248)
        Me.chkS320.Name = "chkS320"
        Me.chkS320.Size = New System.Drawing.Size(80, 20)
        Me.chkS320.TabIndex = 16
        Me.chkS320.Text = "S320"
        '
        'chkS350
        '
        Me.chkS350.Location = New System.Drawing.Point(264, 248)
        Me.chkS350.Name = "chkS350"
        Me.chkS350.Size = New System.Drawing.Size(80, 20)
        Me.chkS350.TabIndex = 17
        Me.chkS350.Text = "S350"
        '
        'lblPressure
        '
        Me.lblPressure.AutoSize = True
        Me.lblPressure.Location = New System.Drawing.Point(610, 15)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.TabIndex = 18
        '
        'lblSuction
        '
        Me.lblSuction.AutoSize = True
        Me.lblSuction.Location = New System.Drawing.Point(680, 15)
        Me.lblSuction.Name = "lblSuction"
        Me.lblSuction.TabIndex = 19
        '
        'lblChar
        '
        Me.lblChar.AutoSize = True
        Me.lblChar.Location = New System.Drawing.Point(380, 45)
        Me.lblChar.Name = "lblChar"
        Me.lblChar.TabIndex = 20
        '
        'txtQcharNP
        '
        Me.txtQcharNP.Location = New System.Drawing.Point(610, 42)
        Me.txtQcharNP.Name = "txtQcharNP"
        Me.txtQcharNP.Size = New System.Drawing.Size(60, 20)
        Me.txtQcharNP.TabIndex = 21
        '
        'txtQcharPS
        '
        Me.txtQcharPS.Location = New System.Drawing.Point(680, 42)
        Me.txtQcharPS.Name = "txtQcharPS"
        Me.txtQcharPS.Size = New System.Drawing.Size(60, 20)
        Me.txtQcharPS.TabIndex = 22
        '
        'lblDesign
        '
        Me.lblDesign.AutoSize = True
        Me.lblDesign.Location = New System.Drawing.Point(380, 75)
        Me.lblDesign.Name = "lblDesign"
        Me.lblDesign.TabIndex = 23
        '
        'txtDesignPressure
        '
        Me.txtDesignPressure.Location = New System.Drawing.Point(610, 72)
        Me.txtDesignPressure.Name = "txtDesignPressure"
        Me.txtDesignPressure.Size = New System.Drawing.Size(60, 20)
        Me.txtDesignPressure.TabIndex = 24
        '
        'txtDesignSuction
        '
        Me.txtDesignSuction.Location = New System.Drawing.Point(680, 72)
        Me.txtDesignSuction.Name = "txtDesignSuction"
        Me.txtDesignSuction.Size = New System.Drawing.Size(60, 20)
        Me.txtDesignSuction.TabIndex = 25
        '
        'lblS1
        '
        Me.lblS1.AutoSize = True
        Me.lblS1.Location = New System.Drawing.Point(380, 105)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.TabIndex = 26
        '
        'txtS1
        '
        Me.txtS1.Location = New System.Drawing.Point(680, 102)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.Size = New System.Drawing.Size(60, 20)
        Me.txtS1.TabIndex = 27
        '
        'chkReduk
        '
        Me.chkReduk.Location = New System.Drawing.Point(380, 132)
        Me.chkReduk.Name = "chkReduk"
        Me.chkReduk.Size = New System.Drawing.Size(205, 20)
        Me.chkReduk.TabIndex = 28
        '
        'txtRedukmm
        '
        Me.txtRedukmm.Location = New System.Drawing.Point(680, 132)
        Me.txtRedukmm.Name = "txtRedukmm"
        Me.txtRedukmm.Size = New System.Drawing.Size(60, 20)
        Me.txtRedukmm.TabIndex = 29
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Location = New System.Drawing.Point(380, 165)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.TabIndex = 30
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Location = New System.Drawing.Point(480, 162)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(260, 21)
        Me.cboMode.TabIndex = 31
        '
        'lblThickness
        '
        Me.lblThickness.AutoSize = True
        Me.lblThickness.Location = New System.Drawing.Point(380, 195)
        Me.lblThickness.Name = "lblThickness"
        Me.lblThickness.TabIndex = 32
        '
        'cboThickness
        '
        Me.cboThickness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboThickness.Location = New System.Drawing.Point(680, 192)
        Me.cboThickness.Name = "cboThickness"
        Me.cboThickness.Size = New System.Drawing.Size(60, 21)
        Me.cboThickness.TabIndex = 33
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(600, 240)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(140, 35)
        Me.btnCalculate.TabIndex = 34
        Me.btnCalculate.BackColor = System.Drawing.Color.ForestGreen
        Me.btnCalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.White
        Me.btnCalculate.UseVisualStyleBackColor = False
        '
        'BP_KDane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 290)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.cboThickness)
        Me.Controls.Add(Me.lblThickness)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.txtRedukmm)
        Me.Controls.Add(Me.chkReduk)
        Me.Controls.Add(Me.txtS1)
        Me.Controls.Add(Me.lblS1)
        Me.Controls.Add(Me.txtDesignSuction)
        Me.Controls.Add(Me.txtDesignPressure)
        Me.Controls.Add(Me.lblDesign)
        Me.Controls.Add(Me.txtQcharPS)
        Me.Controls.Add(Me.txtQcharNP)
        Me.Controls.Add(Me.lblChar)
        Me.Controls.Add(Me.lblSuction)
        Me.Controls.Add(Me.lblPressure)
        Me.Controls.Add(Me.chkS350)
        Me.Controls.Add(Me.chkS320)
        Me.Controls.Add(Me.chkS280)
        Me.Controls.Add(Me.chkS250)
        Me.Controls.Add(Me.lblSteel)
        Me.Controls.Add(Me.cboUgie)
        Me.Controls.Add(Me.cboHeight)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.txtBkas)
        Me.Controls.Add(Me.lblBkas)
        Me.Controls.Add(Me.txtB)
        Me.Controls.Add(Me.lblB)
        Me.Controls.Add(Me.txtL)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.cboScheme)
        Me.Controls.Add(Me.lblScheme)
        Me.Controls.Add(Me.cboLanguage)
        Me.Controls.Add(Me.lblLanguage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "BP_KDane"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblScheme As System.Windows.Forms.Label
    Friend WithEvents cboScheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents lblBkas As System.Windows.Forms.Label
    Friend WithEvents txtBkas As System.Windows.Forms.TextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents cboHeight As System.Windows.Forms.ComboBox
    Friend WithEvents cboUgie As System.Windows.Forms.ComboBox
    Friend WithEvents lblSteel As System.Windows.Forms.Label
    Friend WithEvents chkS250 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS280 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS320 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS350 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPressure As System.Windows.Forms.Label
    Friend WithEvents lblSuction As System.Windows.Forms.Label
    Friend WithEvents lblChar As System.Windows.Forms.Label
    Friend WithEvents txtQcharNP As System.Windows.Forms.TextBox
    Friend WithEvents txtQcharPS As System.Windows.Forms.TextBox
    Friend WithEvents lblDesign As System.Windows.Forms.Label
    Friend WithEvents txtDesignPressure As System.Windows.Forms.TextBox
    Friend WithEvents txtDesignSuction As System.Windows.Forms.TextBox
    Friend WithEvents lblS1 As System.Windows.Forms.Label
    Friend WithEvents txtS1 As System.Windows.Forms.TextBox
    Friend WithEvents chkReduk As System.Windows.Forms.CheckBox
    Friend WithEvents txtRedukmm As System.Windows.Forms.TextBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblThickness As System.Windows.Forms.Label
    Friend WithEvents cboThickness As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
End Class
