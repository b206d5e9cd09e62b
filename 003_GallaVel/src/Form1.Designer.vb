<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits CytaRio.gForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn07 = New PrivaRia.SimpleFlatButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn07
        '
        Me.btn07.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn07.BackColor = System.Drawing.Color.Goldenrod
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn07.Location = New System.Drawing.Point(306, 134)
        Me.btn07.Name = "btn07"
        Me.btn07.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn07.OnColor = System.Drawing.Color.DarkOrange
        Me.btn07.Size = New System.Drawing.Size(75, 35)
        Me.btn07.TabIndex = 0
        Me.btn07.Text = "Close"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        '
        'Form1
        '
        Me.BaseSize = New System.Drawing.Size(400, 180)
        Me.ClientSize = New System.Drawing.Size(400, 180)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn07)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gBackColor = System.Drawing.Color.WhiteSmoke
        Me.gFormState = CytaRio.gForm.WinState.Close
        Me.gIconBackColor = System.Drawing.Color.Gray
        Me.gTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gTitleForeColor = System.Drawing.Color.White
        Me.IconImage = Global.GallaVel.My.Resources.Resources.SplitMerge1
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "About"
        Me.TitleFont = New System.Drawing.Font("Verdana", 12.25!)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn07 As PrivaRia.SimpleFlatButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
