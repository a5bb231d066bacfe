<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlActiveColor = New System.Windows.Forms.Panel()
        Me.tbActiveColorCode = New System.Windows.Forms.TextBox()
        Me.rbHTML = New System.Windows.Forms.RadioButton()
        Me.rbRGB = New System.Windows.Forms.RadioButton()
        Me.btnCopy2Clipboard = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnColor1 = New System.Windows.Forms.Button()
        Me.btnColor2 = New System.Windows.Forms.Button()
        Me.btnColor3 = New System.Windows.Forms.Button()
        Me.btnColor4 = New System.Windows.Forms.Button()
        Me.btnColor5 = New System.Windows.Forms.Button()
        Me.btnColor6 = New System.Windows.Forms.Button()
        Me.btnColor7 = New System.Windows.Forms.Button()
        Me.btnColor8 = New System.Windows.Forms.Button()
        Me.btnColor9 = New System.Windows.Forms.Button()
        Me.btnColor10 = New System.Windows.Forms.Button()
        Me.btnColor11 = New System.Windows.Forms.Button()
        Me.btnColor12 = New System.Windows.Forms.Button()
        Me.btnColor13 = New System.Windows.Forms.Button()
        Me.btnColor14 = New System.Windows.Forms.Button()
        Me.btnColor15 = New System.Windows.Forms.Button()
        Me.btnColor16 = New System.Windows.Forms.Button()
        Me.btnColor32 = New System.Windows.Forms.Button()
        Me.btnColor31 = New System.Windows.Forms.Button()
        Me.btnColor30 = New System.Windows.Forms.Button()
        Me.btnColor29 = New System.Windows.Forms.Button()
        Me.btnColor28 = New System.Windows.Forms.Button()
        Me.btnColor27 = New System.Windows.Forms.Button()
        Me.btnColor26 = New System.Windows.Forms.Button()
        Me.btnColor25 = New System.Windows.Forms.Button()
        Me.btnColor24 = New System.Windows.Forms.Button()
        Me.btnColor23 = New System.Windows.Forms.Button()
        Me.btnColor22 = New System.Windows.Forms.Button()
        Me.btnColor21 = New System.Windows.Forms.Button()
        Me.btnColor20 = New System.Windows.Forms.Button()
        Me.btnColor19 = New System.Windows.Forms.Button()
        Me.btnColor18 = New System.Windows.Forms.Button()
        Me.btnColor17 = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.cmsTrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.niTrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsTrayMenu_Activate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsTrayMenu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPaletteButtonDragMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPaletteButtonDragMenu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPaletteButtonDragMenu_Swap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsPaletteButtonDragMenu_Cancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFile_Palettes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiFile_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFile_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFile_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFile_Reload = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFile_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.DivToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEdit_UndoPaletteUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnOpen = New System.Windows.Forms.ToolStripButton()
        Me.btnUndo = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintPalettes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbPalettes = New System.Windows.Forms.ToolStripComboBox()
        Me.btnPaletteMaint = New System.Windows.Forms.ToolStripButton()
        Me.btnAbout = New System.Windows.Forms.ToolStripButton()
        Me.btnEyeDropper = New System.Windows.Forms.ToolStripButton()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.tslStatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmsTrayMenu.SuspendLayout()
        Me.cmsPaletteButtonDragMenu.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlActiveColor
        '
        Me.pnlActiveColor.BackColor = System.Drawing.Color.White
        Me.pnlActiveColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActiveColor.Location = New System.Drawing.Point(7, 59)
        Me.pnlActiveColor.Name = "pnlActiveColor"
        Me.pnlActiveColor.Size = New System.Drawing.Size(252, 44)
        Me.pnlActiveColor.TabIndex = 0
        '
        'tbActiveColorCode
        '
        Me.tbActiveColorCode.Location = New System.Drawing.Point(269, 59)
        Me.tbActiveColorCode.Name = "tbActiveColorCode"
        Me.tbActiveColorCode.Size = New System.Drawing.Size(133, 20)
        Me.tbActiveColorCode.TabIndex = 1
        '
        'rbHTML
        '
        Me.rbHTML.AutoSize = True
        Me.rbHTML.Location = New System.Drawing.Point(274, 86)
        Me.rbHTML.Name = "rbHTML"
        Me.rbHTML.Size = New System.Drawing.Size(55, 17)
        Me.rbHTML.TabIndex = 2
        Me.rbHTML.TabStop = True
        Me.rbHTML.Text = "HTML"
        Me.rbHTML.UseVisualStyleBackColor = True
        '
        'rbRGB
        '
        Me.rbRGB.AutoSize = True
        Me.rbRGB.Location = New System.Drawing.Point(352, 86)
        Me.rbRGB.Name = "rbRGB"
        Me.rbRGB.Size = New System.Drawing.Size(48, 17)
        Me.rbRGB.TabIndex = 3
        Me.rbRGB.TabStop = True
        Me.rbRGB.Text = "RGB"
        Me.rbRGB.UseVisualStyleBackColor = True
        '
        'btnCopy2Clipboard
        '
        Me.btnCopy2Clipboard.BackgroundImage = CType(resources.GetObject("btnCopy2Clipboard.BackgroundImage"), System.Drawing.Image)
        Me.btnCopy2Clipboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCopy2Clipboard.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCopy2Clipboard.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCopy2Clipboard.Location = New System.Drawing.Point(411, 59)
        Me.btnCopy2Clipboard.Name = "btnCopy2Clipboard"
        Me.btnCopy2Clipboard.Size = New System.Drawing.Size(47, 44)
        Me.btnCopy2Clipboard.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.btnCopy2Clipboard, "Copy to Clipboard")
        Me.btnCopy2Clipboard.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(1, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(492, 4)
        Me.Panel2.TabIndex = 6
        '
        'btnColor1
        '
        Me.btnColor1.AllowDrop = True
        Me.btnColor1.BackColor = System.Drawing.Color.White
        Me.btnColor1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor1.Location = New System.Drawing.Point(12, 125)
        Me.btnColor1.Name = "btnColor1"
        Me.btnColor1.Size = New System.Drawing.Size(22, 22)
        Me.btnColor1.TabIndex = 39
        Me.btnColor1.UseVisualStyleBackColor = False
        '
        'btnColor2
        '
        Me.btnColor2.AllowDrop = True
        Me.btnColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor2.Location = New System.Drawing.Point(40, 125)
        Me.btnColor2.Name = "btnColor2"
        Me.btnColor2.Size = New System.Drawing.Size(22, 22)
        Me.btnColor2.TabIndex = 40
        Me.btnColor2.UseVisualStyleBackColor = False
        '
        'btnColor3
        '
        Me.btnColor3.AllowDrop = True
        Me.btnColor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor3.Location = New System.Drawing.Point(68, 125)
        Me.btnColor3.Name = "btnColor3"
        Me.btnColor3.Size = New System.Drawing.Size(22, 22)
        Me.btnColor3.TabIndex = 41
        Me.btnColor3.UseVisualStyleBackColor = False
        '
        'btnColor4
        '
        Me.btnColor4.AllowDrop = True
        Me.btnColor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor4.Location = New System.Drawing.Point(96, 125)
        Me.btnColor4.Name = "btnColor4"
        Me.btnColor4.Size = New System.Drawing.Size(22, 22)
        Me.btnColor4.TabIndex = 42
        Me.btnColor4.UseVisualStyleBackColor = False
        '
        'btnColor5
        '
        Me.btnColor5.AllowDrop = True
        Me.btnColor5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor5.Location = New System.Drawing.Point(125, 125)
        Me.btnColor5.Name = "btnColor5"
        Me.btnColor5.Size = New System.Drawing.Size(22, 22)
        Me.btnColor5.TabIndex = 43
        Me.btnColor5.UseVisualStyleBackColor = False
        '
        'btnColor6
        '
        Me.btnColor6.AllowDrop = True
        Me.btnColor6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor6.Location = New System.Drawing.Point(153, 125)
        Me.btnColor6.Name = "btnColor6"
        Me.btnColor6.Size = New System.Drawing.Size(22, 22)
        Me.btnColor6.TabIndex = 44
        Me.btnColor6.UseVisualStyleBackColor = False
        '
        'btnColor7
        '
        Me.btnColor7.AllowDrop = True
        Me.btnColor7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnColor7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor7.Location = New System.Drawing.Point(181, 125)
        Me.btnColor7.Name = "btnColor7"
        Me.btnColor7.Size = New System.Drawing.Size(22, 22)
        Me.btnColor7.TabIndex = 45
        Me.btnColor7.UseVisualStyleBackColor = False
        '
        'btnColor8
        '
        Me.btnColor8.AllowDrop = True
        Me.btnColor8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor8.Location = New System.Drawing.Point(209, 125)
        Me.btnColor8.Name = "btnColor8"
        Me.btnColor8.Size = New System.Drawing.Size(22, 22)
        Me.btnColor8.TabIndex = 46
        Me.btnColor8.UseVisualStyleBackColor = False
        '
        'btnColor9
        '
        Me.btnColor9.AllowDrop = True
        Me.btnColor9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnColor9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor9.Location = New System.Drawing.Point(237, 125)
        Me.btnColor9.Name = "btnColor9"
        Me.btnColor9.Size = New System.Drawing.Size(22, 22)
        Me.btnColor9.TabIndex = 47
        Me.btnColor9.UseVisualStyleBackColor = False
        '
        'btnColor10
        '
        Me.btnColor10.AllowDrop = True
        Me.btnColor10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnColor10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor10.Location = New System.Drawing.Point(264, 125)
        Me.btnColor10.Name = "btnColor10"
        Me.btnColor10.Size = New System.Drawing.Size(22, 22)
        Me.btnColor10.TabIndex = 48
        Me.btnColor10.UseVisualStyleBackColor = False
        '
        'btnColor11
        '
        Me.btnColor11.AllowDrop = True
        Me.btnColor11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnColor11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor11.Location = New System.Drawing.Point(292, 125)
        Me.btnColor11.Name = "btnColor11"
        Me.btnColor11.Size = New System.Drawing.Size(22, 22)
        Me.btnColor11.TabIndex = 49
        Me.btnColor11.UseVisualStyleBackColor = False
        '
        'btnColor12
        '
        Me.btnColor12.AllowDrop = True
        Me.btnColor12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnColor12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor12.Location = New System.Drawing.Point(320, 125)
        Me.btnColor12.Name = "btnColor12"
        Me.btnColor12.Size = New System.Drawing.Size(22, 22)
        Me.btnColor12.TabIndex = 50
        Me.btnColor12.UseVisualStyleBackColor = False
        '
        'btnColor13
        '
        Me.btnColor13.AllowDrop = True
        Me.btnColor13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnColor13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor13.Location = New System.Drawing.Point(348, 125)
        Me.btnColor13.Name = "btnColor13"
        Me.btnColor13.Size = New System.Drawing.Size(22, 22)
        Me.btnColor13.TabIndex = 51
        Me.btnColor13.UseVisualStyleBackColor = False
        '
        'btnColor14
        '
        Me.btnColor14.AllowDrop = True
        Me.btnColor14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor14.Location = New System.Drawing.Point(376, 125)
        Me.btnColor14.Name = "btnColor14"
        Me.btnColor14.Size = New System.Drawing.Size(22, 22)
        Me.btnColor14.TabIndex = 52
        Me.btnColor14.UseVisualStyleBackColor = False
        '
        'btnColor15
        '
        Me.btnColor15.AllowDrop = True
        Me.btnColor15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor15.Location = New System.Drawing.Point(404, 125)
        Me.btnColor15.Name = "btnColor15"
        Me.btnColor15.Size = New System.Drawing.Size(22, 22)
        Me.btnColor15.TabIndex = 53
        Me.btnColor15.UseVisualStyleBackColor = False
        '
        'btnColor16
        '
        Me.btnColor16.AllowDrop = True
        Me.btnColor16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnColor16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor16.Location = New System.Drawing.Point(432, 125)
        Me.btnColor16.Name = "btnColor16"
        Me.btnColor16.Size = New System.Drawing.Size(22, 22)
        Me.btnColor16.TabIndex = 54
        Me.btnColor16.UseVisualStyleBackColor = False
        '
        'btnColor32
        '
        Me.btnColor32.AllowDrop = True
        Me.btnColor32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor32.Location = New System.Drawing.Point(432, 153)
        Me.btnColor32.Name = "btnColor32"
        Me.btnColor32.Size = New System.Drawing.Size(22, 22)
        Me.btnColor32.TabIndex = 70
        Me.btnColor32.UseVisualStyleBackColor = False
        '
        'btnColor31
        '
        Me.btnColor31.AllowDrop = True
        Me.btnColor31.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor31.Location = New System.Drawing.Point(404, 153)
        Me.btnColor31.Name = "btnColor31"
        Me.btnColor31.Size = New System.Drawing.Size(22, 22)
        Me.btnColor31.TabIndex = 69
        Me.btnColor31.UseVisualStyleBackColor = False
        '
        'btnColor30
        '
        Me.btnColor30.AllowDrop = True
        Me.btnColor30.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnColor30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor30.Location = New System.Drawing.Point(376, 153)
        Me.btnColor30.Name = "btnColor30"
        Me.btnColor30.Size = New System.Drawing.Size(22, 22)
        Me.btnColor30.TabIndex = 68
        Me.btnColor30.UseVisualStyleBackColor = False
        '
        'btnColor29
        '
        Me.btnColor29.AllowDrop = True
        Me.btnColor29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnColor29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor29.Location = New System.Drawing.Point(348, 153)
        Me.btnColor29.Name = "btnColor29"
        Me.btnColor29.Size = New System.Drawing.Size(22, 22)
        Me.btnColor29.TabIndex = 67
        Me.btnColor29.UseVisualStyleBackColor = False
        '
        'btnColor28
        '
        Me.btnColor28.AllowDrop = True
        Me.btnColor28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnColor28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor28.Location = New System.Drawing.Point(320, 153)
        Me.btnColor28.Name = "btnColor28"
        Me.btnColor28.Size = New System.Drawing.Size(22, 22)
        Me.btnColor28.TabIndex = 66
        Me.btnColor28.UseVisualStyleBackColor = False
        '
        'btnColor27
        '
        Me.btnColor27.AllowDrop = True
        Me.btnColor27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnColor27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor27.Location = New System.Drawing.Point(292, 153)
        Me.btnColor27.Name = "btnColor27"
        Me.btnColor27.Size = New System.Drawing.Size(22, 22)
        Me.btnColor27.TabIndex = 65
        Me.btnColor27.UseVisualStyleBackColor = False
        '
        'btnColor26
        '
        Me.btnColor26.AllowDrop = True
        Me.btnColor26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnColor26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor26.Location = New System.Drawing.Point(264, 153)
        Me.btnColor26.Name = "btnColor26"
        Me.btnColor26.Size = New System.Drawing.Size(22, 22)
        Me.btnColor26.TabIndex = 64
        Me.btnColor26.UseVisualStyleBackColor = False
        '
        'btnColor25
        '
        Me.btnColor25.AllowDrop = True
        Me.btnColor25.BackColor = System.Drawing.Color.Gray
        Me.btnColor25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor25.Location = New System.Drawing.Point(237, 153)
        Me.btnColor25.Name = "btnColor25"
        Me.btnColor25.Size = New System.Drawing.Size(22, 22)
        Me.btnColor25.TabIndex = 63
        Me.btnColor25.UseVisualStyleBackColor = False
        '
        'btnColor24
        '
        Me.btnColor24.AllowDrop = True
        Me.btnColor24.BackColor = System.Drawing.Color.Fuchsia
        Me.btnColor24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor24.Location = New System.Drawing.Point(209, 153)
        Me.btnColor24.Name = "btnColor24"
        Me.btnColor24.Size = New System.Drawing.Size(22, 22)
        Me.btnColor24.TabIndex = 62
        Me.btnColor24.UseVisualStyleBackColor = False
        '
        'btnColor23
        '
        Me.btnColor23.AllowDrop = True
        Me.btnColor23.BackColor = System.Drawing.Color.Blue
        Me.btnColor23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor23.Location = New System.Drawing.Point(181, 153)
        Me.btnColor23.Name = "btnColor23"
        Me.btnColor23.Size = New System.Drawing.Size(22, 22)
        Me.btnColor23.TabIndex = 61
        Me.btnColor23.UseVisualStyleBackColor = False
        '
        'btnColor22
        '
        Me.btnColor22.AllowDrop = True
        Me.btnColor22.BackColor = System.Drawing.Color.Cyan
        Me.btnColor22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor22.Location = New System.Drawing.Point(153, 153)
        Me.btnColor22.Name = "btnColor22"
        Me.btnColor22.Size = New System.Drawing.Size(22, 22)
        Me.btnColor22.TabIndex = 60
        Me.btnColor22.UseVisualStyleBackColor = False
        '
        'btnColor21
        '
        Me.btnColor21.AllowDrop = True
        Me.btnColor21.BackColor = System.Drawing.Color.Lime
        Me.btnColor21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor21.Location = New System.Drawing.Point(125, 153)
        Me.btnColor21.Name = "btnColor21"
        Me.btnColor21.Size = New System.Drawing.Size(22, 22)
        Me.btnColor21.TabIndex = 59
        Me.btnColor21.UseVisualStyleBackColor = False
        '
        'btnColor20
        '
        Me.btnColor20.AllowDrop = True
        Me.btnColor20.BackColor = System.Drawing.Color.Yellow
        Me.btnColor20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor20.Location = New System.Drawing.Point(96, 153)
        Me.btnColor20.Name = "btnColor20"
        Me.btnColor20.Size = New System.Drawing.Size(22, 22)
        Me.btnColor20.TabIndex = 58
        Me.btnColor20.UseVisualStyleBackColor = False
        '
        'btnColor19
        '
        Me.btnColor19.AllowDrop = True
        Me.btnColor19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnColor19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor19.Location = New System.Drawing.Point(68, 153)
        Me.btnColor19.Name = "btnColor19"
        Me.btnColor19.Size = New System.Drawing.Size(22, 22)
        Me.btnColor19.TabIndex = 57
        Me.btnColor19.UseVisualStyleBackColor = False
        '
        'btnColor18
        '
        Me.btnColor18.AllowDrop = True
        Me.btnColor18.BackColor = System.Drawing.Color.Red
        Me.btnColor18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor18.Location = New System.Drawing.Point(40, 153)
        Me.btnColor18.Name = "btnColor18"
        Me.btnColor18.Size = New System.Drawing.Size(22, 22)
        Me.btnColor18.TabIndex = 56
        Me.btnColor18.UseVisualStyleBackColor = False
        '
        'btnColor17
        '
        Me.btnColor17.AllowDrop = True
        Me.btnColor17.BackColor = System.Drawing.Color.Silver
        Me.btnColor17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnColor17.Location = New System.Drawing.Point(12, 153)
        Me.btnColor17.Name = "btnColor17"
        Me.btnColor17.Size = New System.Drawing.Size(22, 22)
        Me.btnColor17.TabIndex = 55
        Me.btnColor17.UseVisualStyleBackColor = False
        '
        'ColorDialog
        '
        Me.ColorDialog.AnyColor = True
        Me.ColorDialog.FullOpen = True
        '
        'cmsTrayMenu
        '
        Me.cmsTrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsTrayMenu_Activate, Me.ToolStripSeparator1, Me.cmsTrayMenu_Exit})
        Me.cmsTrayMenu.Name = "ContextMenuStrip"
        Me.cmsTrayMenu.ShowImageMargin = False
        Me.cmsTrayMenu.Size = New System.Drawing.Size(142, 54)
        '
        'niTrayIcon
        '
        Me.niTrayIcon.ContextMenuStrip = Me.cmsTrayMenu
        Me.niTrayIcon.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.niTrayIcon.Text = "qualaTor"
        Me.niTrayIcon.Visible = True
        '
        'cmsTrayMenu_Activate
        '
        Me.cmsTrayMenu_Activate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmsTrayMenu_Activate.Name = "cmsTrayMenu_Activate"
        Me.cmsTrayMenu_Activate.Size = New System.Drawing.Size(141, 22)
        Me.cmsTrayMenu_Activate.Text = "Activate qualaTor"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'cmsTrayMenu_Exit
        '
        Me.cmsTrayMenu_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmsTrayMenu_Exit.Name = "cmsTrayMenu_Exit"
        Me.cmsTrayMenu_Exit.Size = New System.Drawing.Size(141, 22)
        Me.cmsTrayMenu_Exit.Text = "Exit qualaTor"
        '
        'cmsPaletteButtonDragMenu
        '
        Me.cmsPaletteButtonDragMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPaletteButtonDragMenu_Copy, Me.cmsPaletteButtonDragMenu_Swap, Me.ToolStripSeparator2, Me.cmsPaletteButtonDragMenu_Cancel})
        Me.cmsPaletteButtonDragMenu.Name = "cmsPaletteButtonDrag"
        Me.cmsPaletteButtonDragMenu.ShowImageMargin = False
        Me.cmsPaletteButtonDragMenu.Size = New System.Drawing.Size(115, 76)
        '
        'cmsPaletteButtonDragMenu_Copy
        '
        Me.cmsPaletteButtonDragMenu_Copy.Name = "cmsPaletteButtonDragMenu_Copy"
        Me.cmsPaletteButtonDragMenu_Copy.Size = New System.Drawing.Size(114, 22)
        Me.cmsPaletteButtonDragMenu_Copy.Text = "Copy Color"
        '
        'cmsPaletteButtonDragMenu_Swap
        '
        Me.cmsPaletteButtonDragMenu_Swap.Name = "cmsPaletteButtonDragMenu_Swap"
        Me.cmsPaletteButtonDragMenu_Swap.Size = New System.Drawing.Size(114, 22)
        Me.cmsPaletteButtonDragMenu_Swap.Text = "Swap Colors"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(111, 6)
        '
        'cmsPaletteButtonDragMenu_Cancel
        '
        Me.cmsPaletteButtonDragMenu_Cancel.Name = "cmsPaletteButtonDragMenu_Cancel"
        Me.cmsPaletteButtonDragMenu_Cancel.Size = New System.Drawing.Size(114, 22)
        Me.cmsPaletteButtonDragMenu_Cancel.Text = "Cancel"
        '
        'mnuMain
        '
        Me.mnuMain.AllowMerge = False
        Me.mnuMain.AutoSize = False
        Me.mnuMain.GripMargin = New System.Windows.Forms.Padding(0)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiEdit, Me.tsmiAbout})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuMain.Size = New System.Drawing.Size(469, 20)
        Me.mnuMain.TabIndex = 71
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile_Palettes, Me.ToolStripSeparator3, Me.tsmiFile_Open, Me.tsmiFile_Save, Me.tsmiFile_SaveAs, Me.tsmiFile_Reload, Me.tsmiFile_Print, Me.DivToolStripMenuItem, Me.tsmiFile_Exit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiFile_Palettes
        '
        Me.tsmiFile_Palettes.Name = "tsmiFile_Palettes"
        Me.tsmiFile_Palettes.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Palettes.Text = "Palettes"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(112, 6)
        '
        'tsmiFile_Open
        '
        Me.tsmiFile_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiFile_Open.Name = "tsmiFile_Open"
        Me.tsmiFile_Open.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Open.Text = "&Open"
        '
        'tsmiFile_Save
        '
        Me.tsmiFile_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiFile_Save.Name = "tsmiFile_Save"
        Me.tsmiFile_Save.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Save.Text = "&Save"
        '
        'tsmiFile_SaveAs
        '
        Me.tsmiFile_SaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiFile_SaveAs.Name = "tsmiFile_SaveAs"
        Me.tsmiFile_SaveAs.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_SaveAs.Text = "Save &As"
        '
        'tsmiFile_Reload
        '
        Me.tsmiFile_Reload.Name = "tsmiFile_Reload"
        Me.tsmiFile_Reload.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Reload.Text = "&Reload"
        '
        'tsmiFile_Print
        '
        Me.tsmiFile_Print.Name = "tsmiFile_Print"
        Me.tsmiFile_Print.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Print.Text = "&Print"
        '
        'DivToolStripMenuItem
        '
        Me.DivToolStripMenuItem.Name = "DivToolStripMenuItem"
        Me.DivToolStripMenuItem.Size = New System.Drawing.Size(112, 6)
        '
        'tsmiFile_Exit
        '
        Me.tsmiFile_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmiFile_Exit.Name = "tsmiFile_Exit"
        Me.tsmiFile_Exit.Size = New System.Drawing.Size(115, 22)
        Me.tsmiFile_Exit.Text = "E&xit"
        '
        'tsmiEdit
        '
        Me.tsmiEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEdit_UndoPaletteUpdate})
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Size = New System.Drawing.Size(39, 20)
        Me.tsmiEdit.Text = "Edit"
        '
        'tsmiEdit_UndoPaletteUpdate
        '
        Me.tsmiEdit_UndoPaletteUpdate.Name = "tsmiEdit_UndoPaletteUpdate"
        Me.tsmiEdit_UndoPaletteUpdate.Size = New System.Drawing.Size(231, 22)
        Me.tsmiEdit_UndoPaletteUpdate.Text = "Undo Palette Update  (Ctrl+Z)"
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(52, 20)
        Me.tsmiAbout.Text = "About"
        '
        'ToolBar
        '
        Me.ToolBar.AllowMerge = False
        Me.ToolBar.BackColor = System.Drawing.SystemColors.Control
        Me.ToolBar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnOpen, Me.btnUndo, Me.btnPrintPalettes, Me.ToolStripLabel1, Me.cmbPalettes, Me.btnPaletteMaint, Me.btnAbout, Me.btnEyeDropper})
        Me.ToolBar.Location = New System.Drawing.Point(0, 20)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolBar.Size = New System.Drawing.Size(469, 35)
        Me.ToolBar.Stretch = True
        Me.ToolBar.TabIndex = 72
        Me.ToolBar.TabStop = True
        Me.ToolBar.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Margin = New System.Windows.Forms.Padding(2, 1, 0, 1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(3)
        Me.btnSave.Size = New System.Drawing.Size(32, 33)
        Me.btnSave.Text = "ToolStripButton3"
        Me.btnSave.ToolTipText = "Save palette data"
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpen.Enabled = False
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(0, 1, 10, 1)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Padding = New System.Windows.Forms.Padding(3)
        Me.btnOpen.Size = New System.Drawing.Size(32, 33)
        Me.btnOpen.Text = "ToolStripButton2"
        Me.btnOpen.ToolTipText = "Open a data file"
        Me.btnOpen.Visible = False
        '
        'btnUndo
        '
        Me.btnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUndo.Margin = New System.Windows.Forms.Padding(0, 1, 10, 1)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Padding = New System.Windows.Forms.Padding(3)
        Me.btnUndo.Size = New System.Drawing.Size(32, 33)
        Me.btnUndo.Text = "ToolStripButton2"
        Me.btnUndo.ToolTipText = "Undo palette update"
        '
        'btnPrintPalettes
        '
        Me.btnPrintPalettes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintPalettes.Enabled = False
        Me.btnPrintPalettes.Image = CType(resources.GetObject("btnPrintPalettes.Image"), System.Drawing.Image)
        Me.btnPrintPalettes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPalettes.Margin = New System.Windows.Forms.Padding(1, 1, 10, 1)
        Me.btnPrintPalettes.Name = "btnPrintPalettes"
        Me.btnPrintPalettes.Padding = New System.Windows.Forms.Padding(3)
        Me.btnPrintPalettes.Size = New System.Drawing.Size(32, 33)
        Me.btnPrintPalettes.Text = "ToolStripButton1"
        Me.btnPrintPalettes.ToolTipText = "Print Palette(s)"
        Me.btnPrintPalettes.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 1, -2, 1)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 33)
        Me.ToolStripLabel1.Text = "Palette:"
        '
        'cmbPalettes
        '
        Me.cmbPalettes.AutoSize = False
        Me.cmbPalettes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPalettes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPalettes.IntegralHeight = False
        Me.cmbPalettes.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbPalettes.Name = "cmbPalettes"
        Me.cmbPalettes.Size = New System.Drawing.Size(230, 35)
        Me.cmbPalettes.Sorted = True
        Me.cmbPalettes.ToolTipText = "Palette Selection"
        '
        'btnPaletteMaint
        '
        Me.btnPaletteMaint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaletteMaint.Image = CType(resources.GetObject("btnPaletteMaint.Image"), System.Drawing.Image)
        Me.btnPaletteMaint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaletteMaint.Margin = New System.Windows.Forms.Padding(1, 1, 10, 1)
        Me.btnPaletteMaint.Name = "btnPaletteMaint"
        Me.btnPaletteMaint.Padding = New System.Windows.Forms.Padding(3)
        Me.btnPaletteMaint.Size = New System.Drawing.Size(32, 33)
        Me.btnPaletteMaint.Text = "ToolStripButton1"
        Me.btnPaletteMaint.ToolTipText = "Maintain Palettes"
        '
        'btnAbout
        '
        Me.btnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAbout.Image = CType(resources.GetObject("btnAbout.Image"), System.Drawing.Image)
        Me.btnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAbout.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.btnAbout.Size = New System.Drawing.Size(32, 33)
        Me.btnAbout.Text = "ToolStripButton5"
        Me.btnAbout.ToolTipText = "About qualaTor"
        '
        'btnEyeDropper
        '
        Me.btnEyeDropper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEyeDropper.Image = CType(resources.GetObject("btnEyeDropper.Image"), System.Drawing.Image)
        Me.btnEyeDropper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEyeDropper.Name = "btnEyeDropper"
        Me.btnEyeDropper.Padding = New System.Windows.Forms.Padding(3)
        Me.btnEyeDropper.Size = New System.Drawing.Size(32, 32)
        Me.btnEyeDropper.ToolTipText = "Eye Dropper (select color from screen shot)"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatusText})
        Me.StatusBar.Location = New System.Drawing.Point(0, 187)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusBar.Size = New System.Drawing.Size(469, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 73
        '
        'tslStatusText
        '
        Me.tslStatusText.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tslStatusText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslStatusText.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.tslStatusText.Name = "tslStatusText"
        Me.tslStatusText.Size = New System.Drawing.Size(112, 17)
        Me.tslStatusText.Text = "Just so we can see it"
        Me.tslStatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(469, 209)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.btnColor32)
        Me.Controls.Add(Me.btnColor31)
        Me.Controls.Add(Me.btnColor30)
        Me.Controls.Add(Me.btnColor29)
        Me.Controls.Add(Me.btnColor28)
        Me.Controls.Add(Me.btnColor27)
        Me.Controls.Add(Me.btnColor26)
        Me.Controls.Add(Me.btnColor25)
        Me.Controls.Add(Me.btnColor24)
        Me.Controls.Add(Me.btnColor23)
        Me.Controls.Add(Me.btnColor22)
        Me.Controls.Add(Me.btnColor21)
        Me.Controls.Add(Me.btnColor20)
        Me.Controls.Add(Me.btnColor19)
        Me.Controls.Add(Me.btnColor18)
        Me.Controls.Add(Me.btnColor17)
        Me.Controls.Add(Me.btnColor16)
        Me.Controls.Add(Me.btnColor15)
        Me.Controls.Add(Me.btnColor14)
        Me.Controls.Add(Me.btnColor13)
        Me.Controls.Add(Me.btnColor12)
        Me.Controls.Add(Me.btnColor11)
        Me.Controls.Add(Me.btnColor10)
        Me.Controls.Add(Me.btnColor9)
        Me.Controls.Add(Me.btnColor8)
        Me.Controls.Add(Me.btnColor7)
        Me.Controls.Add(Me.btnColor6)
        Me.Controls.Add(Me.btnColor5)
        Me.Controls.Add(Me.btnColor4)
        Me.Controls.Add(Me.btnColor3)
        Me.Controls.Add(Me.btnColor2)
        Me.Controls.Add(Me.btnColor1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCopy2Clipboard)
        Me.Controls.Add(Me.rbRGB)
        Me.Controls.Add(Me.rbHTML)
        Me.Controls.Add(Me.tbActiveColorCode)
        Me.Controls.Add(Me.pnlActiveColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(485, 248)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "qualaTor"
        Me.cmsTrayMenu.ResumeLayout(False)
        Me.cmsPaletteButtonDragMenu.ResumeLayout(False)
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlActiveColor As System.Windows.Forms.Panel
    Friend WithEvents tbActiveColorCode As System.Windows.Forms.TextBox
    Friend WithEvents rbHTML As System.Windows.Forms.RadioButton
    Friend WithEvents rbRGB As System.Windows.Forms.RadioButton
    Friend WithEvents btnCopy2Clipboard As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnColor1 As System.Windows.Forms.Button
    Friend WithEvents btnColor2 As System.Windows.Forms.Button
    Friend WithEvents btnColor3 As System.Windows.Forms.Button
    Friend WithEvents btnColor4 As System.Windows.Forms.Button
    Friend WithEvents btnColor5 As System.Windows.Forms.Button
    Friend WithEvents btnColor6 As System.Windows.Forms.Button
    Friend WithEvents btnColor7 As System.Windows.Forms.Button
    Friend WithEvents btnColor8 As System.Windows.Forms.Button
    Friend WithEvents btnColor9 As System.Windows.Forms.Button
    Friend WithEvents btnColor10 As System.Windows.Forms.Button
    Friend WithEvents btnColor11 As System.Windows.Forms.Button
    Friend WithEvents btnColor12 As System.Windows.Forms.Button
    Friend WithEvents btnColor13 As System.Windows.Forms.Button
    Friend WithEvents btnColor14 As System.Windows.Forms.Button
    Friend WithEvents btnColor15 As System.Windows.Forms.Button
    Friend WithEvents btnColor16 As System.Windows.Forms.Button
    Friend WithEvents btnColor32 As System.Windows.Forms.Button
    Friend WithEvents btnColor31 As System.Windows.Forms.Button
    Friend WithEvents btnColor30 As System.Windows.Forms.Button
    Friend WithEvents btnColor29 As System.Windows.Forms.Button
    Friend WithEvents btnColor28 As System.Windows.Forms.Button
    Friend WithEvents btnColor27 As System.Windows.Forms.Button
    Friend WithEvents btnColor26 As System.Windows.Forms.Button
    Friend WithEvents btnColor25 As System.Windows.Forms.Button
    Friend WithEvents btnColor24 As System.Windows.Forms.Button
    Friend WithEvents btnColor23 As System.Windows.Forms.Button
    Friend WithEvents btnColor22 As System.Windows.Forms.Button
    Friend WithEvents btnColor21 As System.Windows.Forms.Button
    Friend WithEvents btnColor20 As System.Windows.Forms.Button
    Friend WithEvents btnColor19 As System.Windows.Forms.Button
    Friend WithEvents btnColor18 As System.Windows.Forms.Button
    Friend WithEvents btnColor17 As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents cmsTrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents niTrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmsTrayMenu_Activate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsTrayMenu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPaletteButtonDragMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsPaletteButtonDragMenu_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPaletteButtonDragMenu_Swap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsPaletteButtonDragMenu_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFile_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFile_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFile_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbPalettes As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnPaletteMaint As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmiFile_Reload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEdit_UndoPaletteUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrintPalettes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiFile_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFile_Palettes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnEyeDropper As System.Windows.Forms.ToolStripButton
End Class
