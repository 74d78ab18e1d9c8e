Partial Class Main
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTemplate As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTemplateLoad As System.Windows.Forms.Button
    Friend WithEvents TextBoxImage1Load As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonImage1Load As System.Windows.Forms.Button
    Friend WithEvents Label1H As System.Windows.Forms.Label
    Friend WithEvents Label1W As System.Windows.Forms.Label
    Friend WithEvents Label2W As System.Windows.Forms.Label
    Friend WithEvents PictureBoxImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonImage2Load As System.Windows.Forms.Button
    Friend WithEvents TextBoxImage2Load As System.Windows.Forms.TextBox
    Friend WithEvents WidthSize2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents YSize2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HeightSize2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents XSize2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2H As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WidthSize1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents YSize1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HeightSize1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents XSize1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TopCrop1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RightCrop1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LeftCrop1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BottomCrop1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Main))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonTemplateLoad = New System.Windows.Forms.Button
        Me.TextBoxTemplate = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.BottomCrop1 = New System.Windows.Forms.NumericUpDown
        Me.LeftCrop1 = New System.Windows.Forms.NumericUpDown
        Me.RightCrop1 = New System.Windows.Forms.NumericUpDown
        Me.TopCrop1 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1W = New System.Windows.Forms.Label
        Me.Label1H = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBoxImage1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonImage1Load = New System.Windows.Forms.Button
        Me.TextBoxImage1Load = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.WidthSize1 = New System.Windows.Forms.NumericUpDown
        Me.YSize1 = New System.Windows.Forms.NumericUpDown
        Me.HeightSize1 = New System.Windows.Forms.NumericUpDown
        Me.XSize1 = New System.Windows.Forms.NumericUpDown
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label2W = New System.Windows.Forms.Label
        Me.Label2H = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBoxImage2 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ButtonImage2Load = New System.Windows.Forms.Button
        Me.TextBoxImage2Load = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.WidthSize2 = New System.Windows.Forms.NumericUpDown
        Me.YSize2 = New System.Windows.Forms.NumericUpDown
        Me.HeightSize2 = New System.Windows.Forms.NumericUpDown
        Me.XSize2 = New System.Windows.Forms.NumericUpDown
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.BottomCrop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftCrop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightCrop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopCrop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidthSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeightSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.WidthSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeightSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(8, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 344)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(502, 342)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(504, 168)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ButtonTemplateLoad)
        Me.TabPage1.Controls.Add(Me.TextBoxTemplate)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(496, 142)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Template"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Template"
        '
        'ButtonTemplateLoad
        '
        Me.ButtonTemplateLoad.Location = New System.Drawing.Point(312, 24)
        Me.ButtonTemplateLoad.Name = "ButtonTemplateLoad"
        Me.ButtonTemplateLoad.Size = New System.Drawing.Size(56, 20)
        Me.ButtonTemplateLoad.TabIndex = 5
        Me.ButtonTemplateLoad.Text = "Load"
        '
        'TextBoxTemplate
        '
        Me.TextBoxTemplate.Location = New System.Drawing.Point(16, 25)
        Me.TextBoxTemplate.Name = "TextBoxTemplate"
        Me.TextBoxTemplate.Size = New System.Drawing.Size(288, 20)
        Me.TextBoxTemplate.TabIndex = 4
        Me.TextBoxTemplate.Text = "TextBoxTemplate"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.BottomCrop1)
        Me.TabPage2.Controls.Add(Me.LeftCrop1)
        Me.TabPage2.Controls.Add(Me.RightCrop1)
        Me.TabPage2.Controls.Add(Me.TopCrop1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label1W)
        Me.TabPage2.Controls.Add(Me.Label1H)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.PictureBoxImage1)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.ButtonImage1Load)
        Me.TabPage2.Controls.Add(Me.TextBoxImage1Load)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.WidthSize1)
        Me.TabPage2.Controls.Add(Me.YSize1)
        Me.TabPage2.Controls.Add(Me.HeightSize1)
        Me.TabPage2.Controls.Add(Me.XSize1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(496, 142)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Image 1"
        '
        'BottomCrop1
        '
        Me.BottomCrop1.Location = New System.Drawing.Point(208, 96)
        Me.BottomCrop1.Name = "BottomCrop1"
        Me.BottomCrop1.Size = New System.Drawing.Size(48, 20)
        Me.BottomCrop1.TabIndex = 25
        Me.BottomCrop1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BottomCrop1.Visible = False
        '
        'LeftCrop1
        '
        Me.LeftCrop1.Location = New System.Drawing.Point(184, 72)
        Me.LeftCrop1.Name = "LeftCrop1"
        Me.LeftCrop1.Size = New System.Drawing.Size(48, 20)
        Me.LeftCrop1.TabIndex = 24
        Me.LeftCrop1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LeftCrop1.Visible = False
        '
        'RightCrop1
        '
        Me.RightCrop1.Location = New System.Drawing.Point(240, 72)
        Me.RightCrop1.Name = "RightCrop1"
        Me.RightCrop1.Size = New System.Drawing.Size(48, 20)
        Me.RightCrop1.TabIndex = 23
        Me.RightCrop1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RightCrop1.Visible = False
        '
        'TopCrop1
        '
        Me.TopCrop1.Location = New System.Drawing.Point(208, 48)
        Me.TopCrop1.Name = "TopCrop1"
        Me.TopCrop1.Size = New System.Drawing.Size(48, 20)
        Me.TopCrop1.TabIndex = 22
        Me.TopCrop1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TopCrop1.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(216, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Crop"
        Me.Label4.Visible = False
        '
        'Label1W
        '
        Me.Label1W.Location = New System.Drawing.Point(304, 104)
        Me.Label1W.Name = "Label1W"
        Me.Label1W.Size = New System.Drawing.Size(82, 16)
        Me.Label1W.TabIndex = 20
        Me.Label1W.Text = "Width:"
        '
        'Label1H
        '
        Me.Label1H.Location = New System.Drawing.Point(304, 80)
        Me.Label1H.Name = "Label1H"
        Me.Label1H.Size = New System.Drawing.Size(82, 16)
        Me.Label1H.TabIndex = 19
        Me.Label1H.Text = "Height:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(392, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Image View"
        '
        'PictureBoxImage1
        '
        Me.PictureBoxImage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxImage1.Location = New System.Drawing.Point(392, 24)
        Me.PictureBoxImage1.Name = "PictureBoxImage1"
        Me.PictureBoxImage1.Size = New System.Drawing.Size(96, 104)
        Me.PictureBoxImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxImage1.TabIndex = 17
        Me.PictureBoxImage1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(136, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Width"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(56, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Height"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(2, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Left"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Filename"
        '
        'ButtonImage1Load
        '
        Me.ButtonImage1Load.Location = New System.Drawing.Point(336, 8)
        Me.ButtonImage1Load.Name = "ButtonImage1Load"
        Me.ButtonImage1Load.Size = New System.Drawing.Size(40, 20)
        Me.ButtonImage1Load.TabIndex = 12
        Me.ButtonImage1Load.Text = "Load"
        '
        'TextBoxImage1Load
        '
        Me.TextBoxImage1Load.Location = New System.Drawing.Point(72, 8)
        Me.TextBoxImage1Load.Name = "TextBoxImage1Load"
        Me.TextBoxImage1Load.Size = New System.Drawing.Size(256, 20)
        Me.TextBoxImage1Load.TabIndex = 11
        Me.TextBoxImage1Load.Text = "TextBox2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Top"
        '
        'WidthSize1
        '
        Me.WidthSize1.Location = New System.Drawing.Point(88, 72)
        Me.WidthSize1.Name = "WidthSize1"
        Me.WidthSize1.Size = New System.Drawing.Size(48, 20)
        Me.WidthSize1.TabIndex = 9
        Me.WidthSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YSize1
        '
        Me.YSize1.Location = New System.Drawing.Point(56, 48)
        Me.YSize1.Name = "YSize1"
        Me.YSize1.Size = New System.Drawing.Size(48, 20)
        Me.YSize1.TabIndex = 8
        Me.YSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HeightSize1
        '
        Me.HeightSize1.Location = New System.Drawing.Point(56, 96)
        Me.HeightSize1.Name = "HeightSize1"
        Me.HeightSize1.Size = New System.Drawing.Size(48, 20)
        Me.HeightSize1.TabIndex = 7
        Me.HeightSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XSize1
        '
        Me.XSize1.Location = New System.Drawing.Point(32, 72)
        Me.XSize1.Name = "XSize1"
        Me.XSize1.Size = New System.Drawing.Size(48, 20)
        Me.XSize1.TabIndex = 6
        Me.XSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label2W)
        Me.TabPage3.Controls.Add(Me.Label2H)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.PictureBoxImage2)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.ButtonImage2Load)
        Me.TabPage3.Controls.Add(Me.TextBoxImage2Load)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.WidthSize2)
        Me.TabPage3.Controls.Add(Me.YSize2)
        Me.TabPage3.Controls.Add(Me.HeightSize2)
        Me.TabPage3.Controls.Add(Me.XSize2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(496, 142)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Image 2"
        '
        'Label2W
        '
        Me.Label2W.Location = New System.Drawing.Point(288, 103)
        Me.Label2W.Name = "Label2W"
        Me.Label2W.Size = New System.Drawing.Size(96, 16)
        Me.Label2W.TabIndex = 35
        Me.Label2W.Text = "Width:"
        '
        'Label2H
        '
        Me.Label2H.Location = New System.Drawing.Point(288, 79)
        Me.Label2H.Name = "Label2H"
        Me.Label2H.Size = New System.Drawing.Size(96, 16)
        Me.Label2H.TabIndex = 34
        Me.Label2H.Text = "Height:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(392, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Image View"
        '
        'PictureBoxImage2
        '
        Me.PictureBoxImage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxImage2.Location = New System.Drawing.Point(392, 23)
        Me.PictureBoxImage2.Name = "PictureBoxImage2"
        Me.PictureBoxImage2.Size = New System.Drawing.Size(96, 104)
        Me.PictureBoxImage2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxImage2.TabIndex = 32
        Me.PictureBoxImage2.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(168, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Width"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(136, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Height"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Left"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Filename"
        '
        'ButtonImage2Load
        '
        Me.ButtonImage2Load.Location = New System.Drawing.Point(336, 7)
        Me.ButtonImage2Load.Name = "ButtonImage2Load"
        Me.ButtonImage2Load.Size = New System.Drawing.Size(40, 20)
        Me.ButtonImage2Load.TabIndex = 27
        Me.ButtonImage2Load.Text = "Load"
        '
        'TextBoxImage2Load
        '
        Me.TextBoxImage2Load.Location = New System.Drawing.Point(72, 7)
        Me.TextBoxImage2Load.Name = "TextBoxImage2Load"
        Me.TextBoxImage2Load.Size = New System.Drawing.Size(256, 20)
        Me.TextBoxImage2Load.TabIndex = 26
        Me.TextBoxImage2Load.Text = "TextBox3"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(80, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 16)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Top"
        '
        'WidthSize2
        '
        Me.WidthSize2.Location = New System.Drawing.Point(112, 72)
        Me.WidthSize2.Name = "WidthSize2"
        Me.WidthSize2.Size = New System.Drawing.Size(56, 20)
        Me.WidthSize2.TabIndex = 24
        Me.WidthSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YSize2
        '
        Me.YSize2.Location = New System.Drawing.Point(80, 47)
        Me.YSize2.Name = "YSize2"
        Me.YSize2.Size = New System.Drawing.Size(56, 20)
        Me.YSize2.TabIndex = 23
        Me.YSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HeightSize2
        '
        Me.HeightSize2.Location = New System.Drawing.Point(80, 96)
        Me.HeightSize2.Name = "HeightSize2"
        Me.HeightSize2.Size = New System.Drawing.Size(56, 20)
        Me.HeightSize2.TabIndex = 22
        Me.HeightSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XSize2
        '
        Me.XSize2.Location = New System.Drawing.Point(40, 71)
        Me.XSize2.Name = "XSize2"
        Me.XSize2.Size = New System.Drawing.Size(56, 20)
        Me.XSize2.TabIndex = 21
        Me.XSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem20, Me.MenuItem23, Me.MenuItem25, Me.MenuItem24, Me.MenuItem21, Me.MenuItem2, Me.MenuItem3, Me.MenuItem19, Me.MenuItem4, Me.MenuItem5})
        Me.MenuItem1.Text = "&File"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 0
        Me.MenuItem22.Text = "&Save"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 1
        Me.MenuItem20.Text = "Save Image &As"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 2
        Me.MenuItem23.Text = "-"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 3
        Me.MenuItem25.Text = "Save Layout"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 4
        Me.MenuItem24.Text = "Load Layout"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 5
        Me.MenuItem21.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "&Print"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 7
        Me.MenuItem3.Text = "Print Pre&view"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 8
        Me.MenuItem19.Text = "Page &Setup"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 9
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 10
        Me.MenuItem5.Text = "E&xit"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "&Tools"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem9, Me.MenuItem11, Me.MenuItem10, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18})
        Me.MenuItem7.Text = "&Help"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "Online &Help"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "PSPCoverz &Forums"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.Text = "&View Product Website"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 4
        Me.MenuItem12.Text = "Check for &Updates"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 5
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "Support &Web Site"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 7
        Me.MenuItem15.Text = "Submit &Bug Report"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 8
        Me.MenuItem16.Text = "-"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 9
        Me.MenuItem17.Text = "&Donate"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 10
        Me.MenuItem18.Text = "&About"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(176, 232)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(520, 534)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(528, 230)
        Me.Name = "Main"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.BottomCrop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftCrop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightCrop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopCrop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidthSize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YSize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeightSize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XSize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.WidthSize2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YSize2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeightSize2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XSize2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
