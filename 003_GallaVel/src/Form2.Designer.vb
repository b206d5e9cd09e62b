<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits CytaRio.gForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gb02 = New System.Windows.Forms.GroupBox()
        Me.chk02 = New System.Windows.Forms.CheckBox()
        Me.btn03 = New PrivaRia.SimpleFlatButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt06 = New System.Windows.Forms.TextBox()
        Me.prg000 = New EasyProgressBarPacket.EasyProgressBar()
        Me.gb01 = New System.Windows.Forms.GroupBox()
        Me.btn02 = New PrivaRia.SimpleFlatButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cb01 = New System.Windows.Forms.ComboBox()
        Me.cb00 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt05 = New System.Windows.Forms.TextBox()
        Me.txt04 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gb00 = New System.Windows.Forms.GroupBox()
        Me.chk01 = New System.Windows.Forms.CheckBox()
        Me.btn09 = New PrivaRia.SimpleFlatButton()
        Me.btn08 = New PrivaRia.SimpleFlatButton()
        Me.chk00 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt03 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn01 = New PrivaRia.SimpleFlatButton()
        Me.btn00 = New PrivaRia.SimpleFlatButton()
        Me.txt02 = New System.Windows.Forms.TextBox()
        Me.txt01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt00 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn04 = New PrivaRia.SimpleFlatButton()
        Me.btn05 = New PrivaRia.SimpleFlatButton()
        Me.btn07 = New PrivaRia.SimpleFlatButton()
        Me.btn06 = New PrivaRia.SimpleFlatButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn10 = New PrivaRia.SimpleFlatButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.gb02.SuspendLayout()
        Me.gb01.SuspendLayout()
        Me.gb00.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.gb02)
        Me.Panel1.Controls.Add(Me.prg000)
        Me.Panel1.Controls.Add(Me.gb01)
        Me.Panel1.Controls.Add(Me.gb00)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(12, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(787, 237)
        Me.Panel1.TabIndex = 1
        '
        'gb02
        '
        Me.gb02.Controls.Add(Me.chk02)
        Me.gb02.Controls.Add(Me.btn03)
        Me.gb02.Controls.Add(Me.Label7)
        Me.gb02.Controls.Add(Me.txt06)
        Me.gb02.Enabled = False
        Me.gb02.Location = New System.Drawing.Point(465, 122)
        Me.gb02.Name = "gb02"
        Me.gb02.Size = New System.Drawing.Size(319, 77)
        Me.gb02.TabIndex = 2
        Me.gb02.TabStop = False
        Me.gb02.Text = "Merge"
        '
        'chk02
        '
        Me.chk02.AutoSize = True
        Me.chk02.Location = New System.Drawing.Point(9, 51)
        Me.chk02.Name = "chk02"
        Me.chk02.Size = New System.Drawing.Size(224, 18)
        Me.chk02.TabIndex = 11
        Me.chk02.Text = "Open Output File After Merge Finish"
        Me.chk02.UseVisualStyleBackColor = True
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.SkyBlue
        Me.btn03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn03.Location = New System.Drawing.Point(235, 49)
        Me.btn03.Name = "btn03"
        Me.btn03.NormalColor = System.Drawing.Color.SkyBlue
        Me.btn03.OnColor = System.Drawing.Color.CornflowerBlue
        Me.btn03.Size = New System.Drawing.Size(78, 22)
        Me.btn03.TabIndex = 10
        Me.btn03.Text = "Merge"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 14)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "File Counted:"
        '
        'txt06
        '
        Me.txt06.Location = New System.Drawing.Point(91, 18)
        Me.txt06.Name = "txt06"
        Me.txt06.ReadOnly = True
        Me.txt06.Size = New System.Drawing.Size(222, 22)
        Me.txt06.TabIndex = 6
        '
        'prg000
        '
        Me.prg000.AlphaMaker = Nothing
        Me.prg000.Location = New System.Drawing.Point(3, 205)
        Me.prg000.Name = "prg000"
        Me.prg000.ProgressColorizer.IsColorizerEnabled = True
        Me.prg000.ProgressColorizer.IsTransparencyEnabled = True
        Me.prg000.ProgressGradient.ColorEnd = System.Drawing.Color.Lime
        Me.prg000.ProgressGradient.ColorStart = System.Drawing.Color.PaleGreen
        Me.prg000.Size = New System.Drawing.Size(781, 23)
        Me.prg000.TabIndex = 9
        Me.prg000.Text = "0% done"
        Me.prg000.Value = 0
        '
        'gb01
        '
        Me.gb01.Controls.Add(Me.btn02)
        Me.gb01.Controls.Add(Me.Label6)
        Me.gb01.Controls.Add(Me.cb01)
        Me.gb01.Controls.Add(Me.cb00)
        Me.gb01.Controls.Add(Me.Label4)
        Me.gb01.Controls.Add(Me.txt05)
        Me.gb01.Controls.Add(Me.txt04)
        Me.gb01.Controls.Add(Me.Label5)
        Me.gb01.Enabled = False
        Me.gb01.Location = New System.Drawing.Point(3, 122)
        Me.gb01.Name = "gb01"
        Me.gb01.Size = New System.Drawing.Size(456, 77)
        Me.gb01.TabIndex = 1
        Me.gb01.TabStop = False
        Me.gb01.Text = "Split"
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.SkyBlue
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn02.Location = New System.Drawing.Point(372, 49)
        Me.btn02.Name = "btn02"
        Me.btn02.NormalColor = System.Drawing.Color.SkyBlue
        Me.btn02.OnColor = System.Drawing.Color.CornflowerBlue
        Me.btn02.Size = New System.Drawing.Size(78, 22)
        Me.btn02.TabIndex = 8
        Me.btn02.Text = "Split"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 14)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "EST:"
        '
        'cb01
        '
        Me.cb01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cb01.FormattingEnabled = True
        Me.cb01.Items.AddRange(New Object() {"KB", "MB"})
        Me.cb01.Location = New System.Drawing.Point(372, 20)
        Me.cb01.Name = "cb01"
        Me.cb01.Size = New System.Drawing.Size(78, 22)
        Me.cb01.TabIndex = 6
        '
        'cb00
        '
        Me.cb00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb00.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cb00.FormattingEnabled = True
        Me.cb00.Items.AddRange(New Object() {"Size Mode", "File Count Mode"})
        Me.cb00.Location = New System.Drawing.Point(56, 20)
        Me.cb00.Name = "cb00"
        Me.cb00.Size = New System.Drawing.Size(190, 22)
        Me.cb00.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Mode:"
        '
        'txt05
        '
        Me.txt05.Location = New System.Drawing.Point(56, 49)
        Me.txt05.Name = "txt05"
        Me.txt05.ReadOnly = True
        Me.txt05.Size = New System.Drawing.Size(310, 22)
        Me.txt05.TabIndex = 4
        '
        'txt04
        '
        Me.txt04.Location = New System.Drawing.Point(290, 20)
        Me.txt04.Name = "txt04"
        Me.txt04.Size = New System.Drawing.Size(76, 22)
        Me.txt04.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Size:"
        '
        'gb00
        '
        Me.gb00.Controls.Add(Me.chk01)
        Me.gb00.Controls.Add(Me.btn09)
        Me.gb00.Controls.Add(Me.btn08)
        Me.gb00.Controls.Add(Me.chk00)
        Me.gb00.Controls.Add(Me.ComboBox1)
        Me.gb00.Controls.Add(Me.Label3)
        Me.gb00.Controls.Add(Me.txt03)
        Me.gb00.Controls.Add(Me.Label2)
        Me.gb00.Controls.Add(Me.btn01)
        Me.gb00.Controls.Add(Me.btn00)
        Me.gb00.Controls.Add(Me.txt02)
        Me.gb00.Controls.Add(Me.txt01)
        Me.gb00.Controls.Add(Me.Label9)
        Me.gb00.Controls.Add(Me.txt00)
        Me.gb00.Controls.Add(Me.Label1)
        Me.gb00.Location = New System.Drawing.Point(3, 3)
        Me.gb00.Name = "gb00"
        Me.gb00.Size = New System.Drawing.Size(781, 113)
        Me.gb00.TabIndex = 0
        Me.gb00.TabStop = False
        Me.gb00.Text = "Selected File Info"
        '
        'chk01
        '
        Me.chk01.AutoSize = True
        Me.chk01.Location = New System.Drawing.Point(574, 81)
        Me.chk01.Name = "chk01"
        Me.chk01.Size = New System.Drawing.Size(200, 18)
        Me.chk01.TabIndex = 10
        Me.chk01.Text = "Open Output Dir After Progress"
        Me.chk01.UseVisualStyleBackColor = True
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.NavajoWhite
        Me.btn09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn09.Image = My.Resources.Resources.Open
        Me.btn09.Location = New System.Drawing.Point(743, 47)
        Me.btn09.Name = "btn09"
        Me.btn09.NormalColor = System.Drawing.Color.NavajoWhite
        Me.btn09.OnColor = System.Drawing.Color.Khaki
        Me.btn09.Size = New System.Drawing.Size(32, 22)
        Me.btn09.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btn09, "Open output directory")
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.NavajoWhite
        Me.btn08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn08.Image = My.Resources.Resources.Open
        Me.btn08.Location = New System.Drawing.Point(743, 19)
        Me.btn08.Name = "btn08"
        Me.btn08.NormalColor = System.Drawing.Color.NavajoWhite
        Me.btn08.OnColor = System.Drawing.Color.Khaki
        Me.btn08.Size = New System.Drawing.Size(32, 22)
        Me.btn08.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btn08, "Open Selected File Directory")
        Me.btn08.UseVisualStyleBackColor = False
        '
        'chk00
        '
        Me.chk00.AutoSize = True
        Me.chk00.Location = New System.Drawing.Point(372, 81)
        Me.chk00.Name = "chk00"
        Me.chk00.Size = New System.Drawing.Size(196, 18)
        Me.chk00.TabIndex = 7
        Me.chk00.Text = "Delete File(s) After Split/Merge"
        Me.chk00.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"KB", "MB", "GB", "TB"})
        Me.ComboBox1.Location = New System.Drawing.Point(398, 79)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(56, 22)
        Me.ComboBox1.TabIndex = 6
        Me.ComboBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(184, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Size:"
        '
        'txt03
        '
        Me.txt03.Location = New System.Drawing.Point(225, 79)
        Me.txt03.Name = "txt03"
        Me.txt03.ReadOnly = True
        Me.txt03.Size = New System.Drawing.Size(141, 22)
        Me.txt03.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "State:"
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.Goldenrod
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn01.Location = New System.Drawing.Point(710, 47)
        Me.btn01.Name = "btn01"
        Me.btn01.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn01.OnColor = System.Drawing.Color.DarkOrange
        Me.btn01.Size = New System.Drawing.Size(27, 22)
        Me.btn01.TabIndex = 2
        Me.btn01.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btn01, "Select Output Directory")
        Me.btn01.UseVisualStyleBackColor = False
        '
        'btn00
        '
        Me.btn00.BackColor = System.Drawing.Color.Goldenrod
        Me.btn00.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn00.Location = New System.Drawing.Point(710, 19)
        Me.btn00.Name = "btn00"
        Me.btn00.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn00.OnColor = System.Drawing.Color.DarkOrange
        Me.btn00.Size = New System.Drawing.Size(27, 22)
        Me.btn00.TabIndex = 2
        Me.btn00.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btn00, "Select File")
        Me.btn00.UseVisualStyleBackColor = False
        '
        'txt02
        '
        Me.txt02.Location = New System.Drawing.Point(56, 79)
        Me.txt02.Name = "txt02"
        Me.txt02.ReadOnly = True
        Me.txt02.Size = New System.Drawing.Size(125, 22)
        Me.txt02.TabIndex = 1
        '
        'txt01
        '
        Me.txt01.Location = New System.Drawing.Point(56, 47)
        Me.txt01.Name = "txt01"
        Me.txt01.ReadOnly = True
        Me.txt01.Size = New System.Drawing.Size(651, 22)
        Me.txt01.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 14)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Output:"
        '
        'txt00
        '
        Me.txt00.Location = New System.Drawing.Point(56, 19)
        Me.txt00.Name = "txt00"
        Me.txt00.ReadOnly = True
        Me.txt00.Size = New System.Drawing.Size(651, 22)
        Me.txt00.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File:"
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btn04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn04.Location = New System.Drawing.Point(342, 313)
        Me.btn04.Name = "btn04"
        Me.btn04.NormalColor = System.Drawing.Color.PaleGoldenrod
        Me.btn04.OnColor = System.Drawing.Color.Yellow
        Me.btn04.Size = New System.Drawing.Size(76, 23)
        Me.btn04.TabIndex = 10
        Me.btn04.Text = "Cancel"
        Me.btn04.UseVisualStyleBackColor = False
        Me.btn04.Visible = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btn05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn05.Location = New System.Drawing.Point(424, 313)
        Me.btn05.Name = "btn05"
        Me.btn05.NormalColor = System.Drawing.Color.PaleGoldenrod
        Me.btn05.OnColor = System.Drawing.Color.Yellow
        Me.btn05.Size = New System.Drawing.Size(76, 23)
        Me.btn05.TabIndex = 12
        Me.btn05.Text = "Cancel"
        Me.btn05.UseVisualStyleBackColor = False
        Me.btn05.Visible = False
        '
        'btn07
        '
        Me.btn07.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn07.BackColor = System.Drawing.Color.Goldenrod
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn07.Location = New System.Drawing.Point(728, 306)
        Me.btn07.Name = "btn07"
        Me.btn07.NormalColor = System.Drawing.Color.Goldenrod
        Me.btn07.OnColor = System.Drawing.Color.DarkOrange
        Me.btn07.Size = New System.Drawing.Size(75, 35)
        Me.btn07.TabIndex = 3
        Me.btn07.Text = "Close"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn06.BackColor = System.Drawing.Color.YellowGreen
        Me.btn06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn06.Location = New System.Drawing.Point(647, 306)
        Me.btn06.Name = "btn06"
        Me.btn06.NormalColor = System.Drawing.Color.YellowGreen
        Me.btn06.OnColor = System.Drawing.Color.Lime
        Me.btn06.Size = New System.Drawing.Size(75, 35)
        Me.btn06.TabIndex = 4
        Me.btn06.Text = "About"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Verdana", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 313)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 19)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Contoso Design Studio"
        '
        'btn10
        '
        Me.btn10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn10.BackColor = System.Drawing.Color.LimeGreen
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn10.Location = New System.Drawing.Point(566, 306)
        Me.btn10.Name = "btn10"
        Me.btn10.NormalColor = System.Drawing.Color.LimeGreen
        Me.btn10.OnColor = System.Drawing.Color.GreenYellow
        Me.btn10.Size = New System.Drawing.Size(75, 35)
        Me.btn10.TabIndex = 6
        Me.btn10.Text = "Checksum"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Tips"
        '
        'Form2
        '
        Me.BaseSize = New System.Drawing.Size(811, 347)
        Me.ClientSize = New System.Drawing.Size(811, 347)
        Me.Controls.Add(Me.btn05)
        Me.Controls.Add(Me.btn04)
        Me.Controls.Add(Me.btn10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn06)
        Me.Controls.Add(Me.btn07)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gFormState = CytaRio.gForm.WinState.MinMaxClose
        Me.gIconBackColor = System.Drawing.Color.Gray
        Me.gTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = My.Resources.Resources.SplitMerge1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "Form2"
        Me.Text = " CALRIVIO SplitMerge"
        Me.TitleFont = New System.Drawing.Font("Verdana", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.btn07, 0)
        Me.Controls.SetChildIndex(Me.btn06, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.btn10, 0)
        Me.Controls.SetChildIndex(Me.btn04, 0)
        Me.Controls.SetChildIndex(Me.btn05, 0)
        Me.Panel1.ResumeLayout(False)
        Me.gb02.ResumeLayout(False)
        Me.gb02.PerformLayout()
        Me.gb01.ResumeLayout(False)
        Me.gb01.PerformLayout()
        Me.gb00.ResumeLayout(False)
        Me.gb00.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gb00 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn00 As PrivaRia.SimpleFlatButton
    Friend WithEvents txt02 As System.Windows.Forms.TextBox
    Friend WithEvents txt00 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt03 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents gb02 As System.Windows.Forms.GroupBox
    Friend WithEvents gb01 As System.Windows.Forms.GroupBox
    Friend WithEvents cb01 As System.Windows.Forms.ComboBox
    Friend WithEvents cb00 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt04 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt05 As System.Windows.Forms.TextBox
    Friend WithEvents btn02 As PrivaRia.SimpleFlatButton
    Friend WithEvents prg000 As EasyProgressBarPacket.EasyProgressBar
    Friend WithEvents btn03 As PrivaRia.SimpleFlatButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt06 As System.Windows.Forms.TextBox
    Friend WithEvents btn07 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn06 As PrivaRia.SimpleFlatButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btn01 As PrivaRia.SimpleFlatButton
    Friend WithEvents txt01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chk00 As System.Windows.Forms.CheckBox
    Friend WithEvents btn05 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn04 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn09 As PrivaRia.SimpleFlatButton
    Friend WithEvents btn08 As PrivaRia.SimpleFlatButton
    Friend WithEvents chk01 As System.Windows.Forms.CheckBox
    Friend WithEvents btn10 As PrivaRia.SimpleFlatButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk02 As System.Windows.Forms.CheckBox
End Class
