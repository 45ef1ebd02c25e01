Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents DrawButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents BR As System.Windows.Forms.RadioButton
    Friend WithEvents BC As System.Windows.Forms.RadioButton
    Friend WithEvents BL As System.Windows.Forms.RadioButton
    Friend WithEvents MR As System.Windows.Forms.RadioButton
    Friend WithEvents MC As System.Windows.Forms.RadioButton
    Friend WithEvents TR As System.Windows.Forms.RadioButton
    Friend WithEvents TC As System.Windows.Forms.RadioButton
    Friend WithEvents TL As System.Windows.Forms.RadioButton
    Friend WithEvents ML As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents InputText1 As System.Windows.Forms.TextBox
    Friend WithEvents InputText2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LineSpacing As System.Windows.Forms.NumericUpDown
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.DrawButton = New System.Windows.Forms.Button
        Me.InputText1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextHeight = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BR = New System.Windows.Forms.RadioButton
        Me.BC = New System.Windows.Forms.RadioButton
        Me.BL = New System.Windows.Forms.RadioButton
        Me.MR = New System.Windows.Forms.RadioButton
        Me.MC = New System.Windows.Forms.RadioButton
        Me.TR = New System.Windows.Forms.RadioButton
        Me.TC = New System.Windows.Forms.RadioButton
        Me.TL = New System.Windows.Forms.RadioButton
        Me.ML = New System.Windows.Forms.RadioButton
        Me.InputText2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LineSpacing = New System.Windows.Forms.NumericUpDown
        CType(Me.TextHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.LineSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DrawButton
        '
        Me.DrawButton.Location = New System.Drawing.Point(24, 328)
        Me.DrawButton.Name = "DrawButton"
        Me.DrawButton.Size = New System.Drawing.Size(192, 32)
        Me.DrawButton.TabIndex = 15
        Me.DrawButton.Text = "Draw"
        '
        'InputText1
        '
        Me.InputText1.BackColor = System.Drawing.SystemColors.Menu
        Me.InputText1.Location = New System.Drawing.Point(24, 24)
        Me.InputText1.Name = "InputText1"
        Me.InputText1.Size = New System.Drawing.Size(192, 20)
        Me.InputText1.TabIndex = 1
        Me.InputText1.Text = "Enter Part Number Here"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Part No:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Text Height (mm)"
        '
        'TextHeight
        '
        Me.TextHeight.DecimalPlaces = 2
        Me.TextHeight.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.TextHeight.Location = New System.Drawing.Point(152, 112)
        Me.TextHeight.Name = "TextHeight"
        Me.TextHeight.Size = New System.Drawing.Size(64, 20)
        Me.TextHeight.TabIndex = 3
        Me.TextHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BR)
        Me.GroupBox1.Controls.Add(Me.BC)
        Me.GroupBox1.Controls.Add(Me.BL)
        Me.GroupBox1.Controls.Add(Me.MR)
        Me.GroupBox1.Controls.Add(Me.MC)
        Me.GroupBox1.Controls.Add(Me.TR)
        Me.GroupBox1.Controls.Add(Me.TC)
        Me.GroupBox1.Controls.Add(Me.TL)
        Me.GroupBox1.Controls.Add(Me.ML)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 128)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alignment To Workplane"
        '
        'BR
        '
        Me.BR.Location = New System.Drawing.Point(136, 96)
        Me.BR.Name = "BR"
        Me.BR.Size = New System.Drawing.Size(40, 16)
        Me.BR.TabIndex = 14
        Me.BR.Text = "BR"
        '
        'BC
        '
        Me.BC.Location = New System.Drawing.Point(80, 96)
        Me.BC.Name = "BC"
        Me.BC.Size = New System.Drawing.Size(40, 16)
        Me.BC.TabIndex = 13
        Me.BC.Text = "BC"
        '
        'BL
        '
        Me.BL.Location = New System.Drawing.Point(16, 96)
        Me.BL.Name = "BL"
        Me.BL.Size = New System.Drawing.Size(40, 16)
        Me.BL.TabIndex = 12
        Me.BL.Text = "BL"
        '
        'MR
        '
        Me.MR.Location = New System.Drawing.Point(136, 64)
        Me.MR.Name = "MR"
        Me.MR.Size = New System.Drawing.Size(40, 16)
        Me.MR.TabIndex = 11
        Me.MR.Text = "MR"
        '
        'MC
        '
        Me.MC.Checked = True
        Me.MC.Location = New System.Drawing.Point(80, 64)
        Me.MC.Name = "MC"
        Me.MC.Size = New System.Drawing.Size(40, 16)
        Me.MC.TabIndex = 10
        Me.MC.TabStop = True
        Me.MC.Text = "MC"
        '
        'TR
        '
        Me.TR.Location = New System.Drawing.Point(136, 32)
        Me.TR.Name = "TR"
        Me.TR.Size = New System.Drawing.Size(40, 16)
        Me.TR.TabIndex = 8
        Me.TR.Text = "TR"
        '
        'TC
        '
        Me.TC.Location = New System.Drawing.Point(80, 32)
        Me.TC.Name = "TC"
        Me.TC.Size = New System.Drawing.Size(40, 16)
        Me.TC.TabIndex = 7
        Me.TC.Text = "TC"
        '
        'TL
        '
        Me.TL.Location = New System.Drawing.Point(16, 32)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(40, 16)
        Me.TL.TabIndex = 6
        Me.TL.Text = "TL"
        '
        'ML
        '
        Me.ML.Location = New System.Drawing.Point(16, 64)
        Me.ML.Name = "ML"
        Me.ML.Size = New System.Drawing.Size(40, 16)
        Me.ML.TabIndex = 9
        Me.ML.Text = "ML"
        '
        'InputText2
        '
        Me.InputText2.Location = New System.Drawing.Point(24, 72)
        Me.InputText2.Name = "InputText2"
        Me.InputText2.Size = New System.Drawing.Size(192, 20)
        Me.InputText2.TabIndex = 2
        Me.InputText2.Text = "Enter Serial Number Here"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Serial No:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Line Spacing (x Height)"
        '
        'LineSpacing
        '
        Me.LineSpacing.DecimalPlaces = 2
        Me.LineSpacing.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.LineSpacing.Location = New System.Drawing.Point(152, 144)
        Me.LineSpacing.Name = "LineSpacing"
        Me.LineSpacing.Size = New System.Drawing.Size(64, 20)
        Me.LineSpacing.TabIndex = 5
        Me.LineSpacing.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 367)
        Me.Controls.Add(Me.LineSpacing)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.InputText2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextHeight)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.InputText1)
        Me.Controls.Add(Me.DrawButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "PowerMILL Text Pattern Creator"
        Me.TopMost = True
        CType(Me.TextHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.LineSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
