<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits CytaRio.gForm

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
        Me.btn07 = New PrivaRia.SimpleFlatButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.btn00 = New PrivaRia.SimpleFlatButton()
        Me.btn01 = New PrivaRia.SimpleFlatButton()
        Me.btn02 = New PrivaRia.SimpleFlatButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn07
        '
        Me.btn07.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn07.BackColor = System.Drawing.Color.Goldenrod
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn07.Location = New System.Drawing.Point(536, 160)
        Me.btn07.Name = "btn07"
        Me.btn07.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn07.OnColor = System.Drawing.Color.DarkOrange
        Me.btn07.Size = New System.Drawing.Size(75, 35)
        Me.btn07.TabIndex = 4
        Me.btn07.Text = "Close"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "File:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "MD5:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "CRC32:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(50, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(501, 21)
        Me.TextBox1.TabIndex = 7
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(50, 35)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(501, 21)
        Me.TextBox2.TabIndex = 7
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(50, 62)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(501, 21)
        Me.TextBox3.TabIndex = 7
        '
        'btn00
        '
        Me.btn00.BackColor = System.Drawing.Color.Goldenrod
        Me.btn00.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn00.Image = Global.GallaVel.My.Resources.Resources.Open
        Me.btn00.Location = New System.Drawing.Point(557, 8)
        Me.btn00.Name = "btn00"
        Me.btn00.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn00.OnColor = System.Drawing.Color.DarkOrange
        Me.btn00.Size = New System.Drawing.Size(27, 21)
        Me.btn00.TabIndex = 8
        Me.btn00.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.Goldenrod
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn01.Image = Global.GallaVel.My.Resources.Resources.Copy
        Me.btn01.Location = New System.Drawing.Point(557, 35)
        Me.btn01.Name = "btn01"
        Me.btn01.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn01.OnColor = System.Drawing.Color.DarkOrange
        Me.btn01.Size = New System.Drawing.Size(27, 21)
        Me.btn01.TabIndex = 8
        Me.btn01.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.Goldenrod
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn02.Image = Global.GallaVel.My.Resources.Resources.Copy
        Me.btn02.Location = New System.Drawing.Point(557, 62)
        Me.btn02.Name = "btn02"
        Me.btn02.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn02.OnColor = System.Drawing.Color.DarkOrange
        Me.btn02.Size = New System.Drawing.Size(27, 21)
        Me.btn02.TabIndex = 8
        Me.btn02.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.btn02)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btn01)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btn00)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(15, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 91)
        Me.Panel1.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(20, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "For large file, it takes a while to calculate."
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BaseSize = New System.Drawing.Size(618, 202)
        Me.ClientSize = New System.Drawing.Size(618, 202)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn07)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gFormState = CytaRio.gForm.WinState.Close
        Me.TopMost = True
        Me.gIconBackColor = System.Drawing.Color.Gray
        Me.gTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.IconImage = Global.GallaVel.My.Resources.Resources.SplitMerge1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "Form3"
        Me.ShowInTaskbar = False
        Me.Text = "File Checksum"
        Me.TitleFont = New System.Drawing.Font("Verdana", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Controls.SetChildIndex(Me.btn07, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn07 As PrivaRia.SimpleFlatButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents btn00 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn01 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn02 As PrivaRia.SimpleFlatButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
