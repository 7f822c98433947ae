<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BP_KTytul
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BP_KTytul))
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.cmdDalej = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Text1_0
        '
        Me.Text1_0.Location = New System.Drawing.Point(104, 13)
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.Size = New System.Drawing.Size(207, 20)
        Me.Text1_0.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "1:"
        '
        'Text1_1
        '
        Me.Text1_1.Location = New System.Drawing.Point(104, 137)
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(207, 20)
        Me.Text1_1.TabIndex = 0
        '
        'Label1_1
        '
        Me.Label1_1.AutoSize = True
        Me.Label1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1_1.Location = New System.Drawing.Point(69, 132)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(32, 25)
        Me.Label1_1.TabIndex = 1
        Me.Label1_1.Text = "2:"
        '
        'Command2
        '
        Me.Command2.AutoSize = True
        Me.Command2.Image = CType(resources.GetObject("Command2.Image"), System.Drawing.Image)
        Me.Command2.Location = New System.Drawing.Point(20, 59)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(95, 51)
        Me.Command2.TabIndex = 2
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.AutoSize = True
        Me.Command3.Image = CType(resources.GetObject("Command3.Image"), System.Drawing.Image)
        Me.Command3.Location = New System.Drawing.Point(20, 183)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(95, 51)
        Me.Command3.TabIndex = 2
        Me.Command3.UseVisualStyleBackColor = True
        '
        'cmdDalej
        '
        Me.cmdDalej.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdDalej.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDalej.ForeColor = System.Drawing.Color.White
        Me.cmdDalej.Location = New System.Drawing.Point(248, 203)
        Me.cmdDalej.Name = "cmdDalej"
        Me.cmdDalej.Size = New System.Drawing.Size(130, 31)
        Me.cmdDalej.TabIndex = 11
        Me.cmdDalej.Text = "Button1"
        Me.cmdDalej.UseVisualStyleBackColor = False
        '
        'BP_KTytul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 244)
        Me.Controls.Add(Me.cmdDalej)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Label1_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text1_1)
        Me.Controls.Add(Me.Text1_0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BP_KTytul"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents cmdDalej As System.Windows.Forms.Button
End Class
