<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZuweiRein
    Inherits ISH.PlugInLib.AbstractPlugInUC

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuweiRein))
        Me.panFL = New System.Windows.Forms.Panel()
        Me.cmdVerstellungZuw = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.numVerstellungsgrad = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdZuschlZuw = New System.Windows.Forms.Button()
        Me.cmdNIntBeschrZuw = New System.Windows.Forms.Button()
        Me.cmdNDauerZuw = New System.Windows.Forms.Button()
        Me.cmdNIntZuw = New System.Windows.Forms.Button()
        Me.cmdIntZuw = New System.Windows.Forms.Button()
        Me.cmdBerZuw = New System.Windows.Forms.Button()
        Me.cmdKatZuw = New System.Windows.Forms.Button()
        Me.cmdRaumGrundRein = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbReininterv = New System.Windows.Forms.ComboBox()
        Me.cmbNebenReininterv = New System.Windows.Forms.ComboBox()
        Me.cmbNebenReindauer = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdZuwLoe = New System.Windows.Forms.Button()
        Me.txtNebenReinBeschr = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtZR_Zuschlag = New System.Windows.Forms.TextBox()
        Me.cmbNebenReindauerEinh = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbNebenReinintervEinh = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbReinintervEinh = New System.Windows.Forms.ComboBox()
        Me.cmbReinbereich = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdZuw = New System.Windows.Forms.Button()
        Me.cmbReinkat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblReinUser = New System.Windows.Forms.Label()
        Me.lblZuwVon = New System.Windows.Forms.Label()
        Me.lblReinDat = New System.Windows.Forms.Label()
        Me.lblZuwAm = New System.Windows.Forms.Label()
        Me.lblReinZuw = New System.Windows.Forms.Label()
        Me.lblRoomCount = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.lblNoDataSource = New System.Windows.Forms.Label()
        Me.lblNotSelected = New System.Windows.Forms.Label()
        Me.warnPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lnklblReinBer = New System.Windows.Forms.LinkLabel()
        Me.lnklblFirmen = New System.Windows.Forms.LinkLabel()
        Me.lnklblReinKat = New System.Windows.Forms.LinkLabel()
        Me.errPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lnklblReports = New System.Windows.Forms.LinkLabel()
        Me.cmdReinBer = New System.Windows.Forms.Button()
        Me.cmdFirmen = New System.Windows.Forms.Button()
        Me.cmdReinKat = New System.Windows.Forms.Button()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.cmdAutomZuw = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdVersion = New System.Windows.Forms.Button()
        Me.cmbVersion = New System.Windows.Forms.ComboBox()
        Me.ToolTipZuw = New System.Windows.Forms.ToolTip(Me.components)
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.panFL.SuspendLayout()
        CType(Me.numVerstellungsgrad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        CType(Me.warnPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'panFL
        '
        Me.panFL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panFL.AutoScroll = True
        Me.panFL.Controls.Add(Me.cmdVerstellungZuw)
        Me.panFL.Controls.Add(Me.Label15)
        Me.panFL.Controls.Add(Me.numVerstellungsgrad)
        Me.panFL.Controls.Add(Me.Label14)
        Me.panFL.Controls.Add(Me.cmdZuschlZuw)
        Me.panFL.Controls.Add(Me.cmdNIntBeschrZuw)
        Me.panFL.Controls.Add(Me.cmdNDauerZuw)
        Me.panFL.Controls.Add(Me.cmdNIntZuw)
        Me.panFL.Controls.Add(Me.cmdIntZuw)
        Me.panFL.Controls.Add(Me.cmdBerZuw)
        Me.panFL.Controls.Add(Me.cmdKatZuw)
        Me.panFL.Controls.Add(Me.cmdRaumGrundRein)
        Me.panFL.Controls.Add(Me.Label13)
        Me.panFL.Controls.Add(Me.Panel3)
        Me.panFL.Controls.Add(Me.cmbReininterv)
        Me.panFL.Controls.Add(Me.cmbNebenReininterv)
        Me.panFL.Controls.Add(Me.cmbNebenReindauer)
        Me.panFL.Controls.Add(Me.Panel4)
        Me.panFL.Controls.Add(Me.Panel1)
        Me.panFL.Controls.Add(Me.Panel2)
        Me.panFL.Controls.Add(Me.cmdZuwLoe)
        Me.panFL.Controls.Add(Me.txtNebenReinBeschr)
        Me.panFL.Controls.Add(Me.Label11)
        Me.panFL.Controls.Add(Me.Label7)
        Me.panFL.Controls.Add(Me.Label9)
        Me.panFL.Controls.Add(Me.Label10)
        Me.panFL.Controls.Add(Me.Label5)
        Me.panFL.Controls.Add(Me.txtZR_Zuschlag)
        Me.panFL.Controls.Add(Me.cmbNebenReindauerEinh)
        Me.panFL.Controls.Add(Me.Label6)
        Me.panFL.Controls.Add(Me.cmbNebenReinintervEinh)
        Me.panFL.Controls.Add(Me.Label4)
        Me.panFL.Controls.Add(Me.cmbReinintervEinh)
        Me.panFL.Controls.Add(Me.cmbReinbereich)
        Me.panFL.Controls.Add(Me.Label3)
        Me.panFL.Controls.Add(Me.Label2)
        Me.panFL.Controls.Add(Me.cmdZuw)
        Me.panFL.Controls.Add(Me.cmbReinkat)
        Me.panFL.Controls.Add(Me.Label1)
        Me.panFL.Controls.Add(Me.lblReinUser)
        Me.panFL.Controls.Add(Me.lblZuwVon)
        Me.panFL.Controls.Add(Me.lblReinDat)
        Me.panFL.Controls.Add(Me.lblZuwAm)
        Me.panFL.Controls.Add(Me.lblReinZuw)
        Me.panFL.Controls.Add(Me.lblRoomCount)
        Me.panFL.Controls.Add(Me.Label12)
        Me.panFL.Location = New System.Drawing.Point(0, 0)
        Me.panFL.Name = "panFL"
        Me.panFL.Size = New System.Drawing.Size(591, 430)
        Me.panFL.TabIndex = 7
        '
        'cmdVerstellungZuw
        '
        Me.cmdVerstellungZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdVerstellungZuw.Image = CType(resources.GetObject("cmdVerstellungZuw.Image"), System.Drawing.Image)
        Me.cmdVerstellungZuw.Location = New System.Drawing.Point(560, 286)
        Me.cmdVerstellungZuw.Name = "cmdVerstellungZuw"
        Me.cmdVerstellungZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdVerstellungZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdVerstellungZuw.TabIndex = 76
        Me.ToolTipZuw.SetToolTip(Me.cmdVerstellungZuw, "Zuschlag zuweisen")
        Me.cmdVerstellungZuw.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(261, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 16)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "%"
        '
        'numVerstellungsgrad
        '
        Me.numVerstellungsgrad.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.numVerstellungsgrad.Location = New System.Drawing.Point(191, 288)
        Me.numVerstellungsgrad.Name = "numVerstellungsgrad"
        Me.numVerstellungsgrad.Size = New System.Drawing.Size(66, 20)
        Me.numVerstellungsgrad.TabIndex = 74
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(10, 288)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 16)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "Verstellungsgrad:"
        '
        'cmdZuschlZuw
        '
        Me.cmdZuschlZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdZuschlZuw.Image = CType(resources.GetObject("cmdZuschlZuw.Image"), System.Drawing.Image)
        Me.cmdZuschlZuw.Location = New System.Drawing.Point(560, 250)
        Me.cmdZuschlZuw.Name = "cmdZuschlZuw"
        Me.cmdZuschlZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdZuschlZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdZuschlZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdZuschlZuw, "Zuschlag zuweisen")
        Me.cmdZuschlZuw.UseVisualStyleBackColor = True
        '
        'cmdNIntBeschrZuw
        '
        Me.cmdNIntBeschrZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdNIntBeschrZuw.Image = CType(resources.GetObject("cmdNIntBeschrZuw.Image"), System.Drawing.Image)
        Me.cmdNIntBeschrZuw.Location = New System.Drawing.Point(560, 200)
        Me.cmdNIntBeschrZuw.Name = "cmdNIntBeschrZuw"
        Me.cmdNIntBeschrZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdNIntBeschrZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdNIntBeschrZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdNIntBeschrZuw, "Nebenreinigung zuweisen")
        Me.cmdNIntBeschrZuw.UseVisualStyleBackColor = True
        '
        'cmdNDauerZuw
        '
        Me.cmdNDauerZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdNDauerZuw.Image = CType(resources.GetObject("cmdNDauerZuw.Image"), System.Drawing.Image)
        Me.cmdNDauerZuw.Location = New System.Drawing.Point(560, 152)
        Me.cmdNDauerZuw.Name = "cmdNDauerZuw"
        Me.cmdNDauerZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdNDauerZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdNDauerZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdNDauerZuw, "Nebenreinigungsdauer zuweisen")
        Me.cmdNDauerZuw.UseVisualStyleBackColor = True
        '
        'cmdNIntZuw
        '
        Me.cmdNIntZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdNIntZuw.Image = CType(resources.GetObject("cmdNIntZuw.Image"), System.Drawing.Image)
        Me.cmdNIntZuw.Location = New System.Drawing.Point(560, 122)
        Me.cmdNIntZuw.Name = "cmdNIntZuw"
        Me.cmdNIntZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdNIntZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdNIntZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdNIntZuw, "Nebenreinigungsintervall zuweisen")
        Me.cmdNIntZuw.UseVisualStyleBackColor = True
        '
        'cmdIntZuw
        '
        Me.cmdIntZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdIntZuw.Image = CType(resources.GetObject("cmdIntZuw.Image"), System.Drawing.Image)
        Me.cmdIntZuw.Location = New System.Drawing.Point(560, 88)
        Me.cmdIntZuw.Name = "cmdIntZuw"
        Me.cmdIntZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdIntZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdIntZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdIntZuw, "Reinigungsintervall zuweisen")
        Me.cmdIntZuw.UseVisualStyleBackColor = True
        '
        'cmdBerZuw
        '
        Me.cmdBerZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBerZuw.Image = CType(resources.GetObject("cmdBerZuw.Image"), System.Drawing.Image)
        Me.cmdBerZuw.Location = New System.Drawing.Point(560, 60)
        Me.cmdBerZuw.Name = "cmdBerZuw"
        Me.cmdBerZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdBerZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdBerZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdBerZuw, "Bereich zuweisen")
        Me.cmdBerZuw.UseVisualStyleBackColor = True
        '
        'cmdKatZuw
        '
        Me.cmdKatZuw.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdKatZuw.Image = CType(resources.GetObject("cmdKatZuw.Image"), System.Drawing.Image)
        Me.cmdKatZuw.Location = New System.Drawing.Point(560, 31)
        Me.cmdKatZuw.Name = "cmdKatZuw"
        Me.cmdKatZuw.Padding = New System.Windows.Forms.Padding(1, 2, 3, 4)
        Me.cmdKatZuw.Size = New System.Drawing.Size(23, 23)
        Me.cmdKatZuw.TabIndex = 18
        Me.ToolTipZuw.SetToolTip(Me.cmdKatZuw, "Kategorie zuweisen")
        Me.cmdKatZuw.UseVisualStyleBackColor = True
        '
        'cmdRaumGrundRein
        '
        Me.cmdRaumGrundRein.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.hlp.SetHelpKeyword(Me.cmdRaumGrundRein, "reingrundreinigung")
        Me.hlp.SetHelpNavigator(Me.cmdRaumGrundRein, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdRaumGrundRein.Location = New System.Drawing.Point(191, 317)
        Me.cmdRaumGrundRein.Name = "cmdRaumGrundRein"
        Me.hlp.SetShowHelp(Me.cmdRaumGrundRein, True)
        Me.cmdRaumGrundRein.Size = New System.Drawing.Size(156, 24)
        Me.cmdRaumGrundRein.TabIndex = 72
        Me.cmdRaumGrundRein.Text = "Grundreinigung zuweisen"
        Me.cmdRaumGrundRein.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 321)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(163, 16)
        Me.Label13.TabIndex = 71
        Me.Label13.Text = "Zuweisung Grundreinigung:"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(6, 416)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(581, 3)
        Me.Panel3.TabIndex = 66
        Me.Panel3.Visible = False
        '
        'cmbReininterv
        '
        Me.cmbReininterv.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbReininterv.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReininterv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReininterv.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbReininterv, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbReininterv, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbReininterv.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "10", "15", "20", "30", "40", "50"})
        Me.cmbReininterv.Location = New System.Drawing.Point(189, 88)
        Me.cmbReininterv.MaxDropDownItems = 14
        Me.cmbReininterv.Name = "cmbReininterv"
        Me.hlp.SetShowHelp(Me.cmbReininterv, True)
        Me.cmbReininterv.Size = New System.Drawing.Size(66, 23)
        Me.cmbReininterv.TabIndex = 58
        '
        'cmbNebenReininterv
        '
        Me.cmbNebenReininterv.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbNebenReininterv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNebenReininterv.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbNebenReininterv, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbNebenReininterv, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbNebenReininterv.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "10", "15", "20", "30", "40", "50"})
        Me.cmbNebenReininterv.Location = New System.Drawing.Point(189, 122)
        Me.cmbNebenReininterv.MaxDropDownItems = 14
        Me.cmbNebenReininterv.Name = "cmbNebenReininterv"
        Me.hlp.SetShowHelp(Me.cmbNebenReininterv, True)
        Me.cmbNebenReininterv.Size = New System.Drawing.Size(66, 23)
        Me.cmbNebenReininterv.TabIndex = 57
        '
        'cmbNebenReindauer
        '
        Me.cmbNebenReindauer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbNebenReindauer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNebenReindauer.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbNebenReindauer, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbNebenReindauer, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbNebenReindauer.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60", "70", "80", "90"})
        Me.cmbNebenReindauer.Location = New System.Drawing.Point(189, 152)
        Me.cmbNebenReindauer.MaxDropDownItems = 14
        Me.cmbNebenReindauer.Name = "cmbNebenReindauer"
        Me.hlp.SetShowHelp(Me.cmbNebenReindauer, True)
        Me.cmbNebenReindauer.Size = New System.Drawing.Size(78, 23)
        Me.cmbNebenReindauer.TabIndex = 56
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel4.Location = New System.Drawing.Point(6, 311)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(581, 3)
        Me.Panel4.TabIndex = 55
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel1.Location = New System.Drawing.Point(6, 281)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(581, 3)
        Me.Panel1.TabIndex = 55
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel2.Location = New System.Drawing.Point(6, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(581, 3)
        Me.Panel2.TabIndex = 54
        '
        'cmdZuwLoe
        '
        Me.cmdZuwLoe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdZuwLoe, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmdZuwLoe, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdZuwLoe.Image = CType(resources.GetObject("cmdZuwLoe.Image"), System.Drawing.Image)
        Me.cmdZuwLoe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZuwLoe.Location = New System.Drawing.Point(370, 390)
        Me.cmdZuwLoe.Name = "cmdZuwLoe"
        Me.cmdZuwLoe.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.hlp.SetShowHelp(Me.cmdZuwLoe, True)
        Me.cmdZuwLoe.Size = New System.Drawing.Size(127, 24)
        Me.cmdZuwLoe.TabIndex = 26
        Me.cmdZuwLoe.Text = "Zuweisung löschen"
        Me.cmdZuwLoe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdZuwLoe.UseVisualStyleBackColor = True
        '
        'txtNebenReinBeschr
        '
        Me.txtNebenReinBeschr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtNebenReinBeschr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtNebenReinBeschr, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.txtNebenReinBeschr, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtNebenReinBeschr.Location = New System.Drawing.Point(189, 181)
        Me.txtNebenReinBeschr.Multiline = True
        Me.txtNebenReinBeschr.Name = "txtNebenReinBeschr"
        Me.txtNebenReinBeschr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.hlp.SetShowHelp(Me.txtNebenReinBeschr, True)
        Me.txtNebenReinBeschr.Size = New System.Drawing.Size(256, 67)
        Me.txtNebenReinBeschr.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Zuschlag:"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Nebenreinigung:"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Nebenreinigungsdauer:"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Nebenreinigungsintervall:"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(261, 255)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "%"
        '
        'txtZR_Zuschlag
        '
        Me.txtZR_Zuschlag.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtZR_Zuschlag.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtZR_Zuschlag, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.txtZR_Zuschlag, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtZR_Zuschlag.Location = New System.Drawing.Point(189, 254)
        Me.txtZR_Zuschlag.Name = "txtZR_Zuschlag"
        Me.hlp.SetShowHelp(Me.txtZR_Zuschlag, True)
        Me.txtZR_Zuschlag.Size = New System.Drawing.Size(66, 21)
        Me.txtZR_Zuschlag.TabIndex = 18
        Me.txtZR_Zuschlag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbNebenReindauerEinh
        '
        Me.cmbNebenReindauerEinh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbNebenReindauerEinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNebenReindauerEinh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNebenReindauerEinh.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbNebenReindauerEinh, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbNebenReindauerEinh, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbNebenReindauerEinh.Items.AddRange(New Object() {"MINUTEN"})
        Me.cmbNebenReindauerEinh.Location = New System.Drawing.Point(284, 152)
        Me.cmbNebenReindauerEinh.Name = "cmbNebenReindauerEinh"
        Me.hlp.SetShowHelp(Me.cmbNebenReindauerEinh, True)
        Me.cmbNebenReindauerEinh.Size = New System.Drawing.Size(110, 23)
        Me.cmbNebenReindauerEinh.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(261, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "X"
        '
        'cmbNebenReinintervEinh
        '
        Me.cmbNebenReinintervEinh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbNebenReinintervEinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNebenReinintervEinh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNebenReinintervEinh.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbNebenReinintervEinh, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbNebenReinintervEinh, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbNebenReinintervEinh.Items.AddRange(New Object() {"TAEGLICH", "WOECHENTLICH", "MONATLICH", "1/4 JAEHRLICH", "JAEHRLICH", "BEI BEDARF"})
        Me.cmbNebenReinintervEinh.Location = New System.Drawing.Point(284, 123)
        Me.cmbNebenReinintervEinh.Name = "cmbNebenReinintervEinh"
        Me.hlp.SetShowHelp(Me.cmbNebenReinintervEinh, True)
        Me.cmbNebenReinintervEinh.Size = New System.Drawing.Size(139, 23)
        Me.cmbNebenReinintervEinh.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(261, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "X"
        '
        'cmbReinintervEinh
        '
        Me.cmbReinintervEinh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbReinintervEinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReinintervEinh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReinintervEinh.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbReinintervEinh, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbReinintervEinh, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbReinintervEinh.Items.AddRange(New Object() {"TAEGLICH", "WOECHENTLICH", "MONATLICH", "1/4 JAEHRLICH", "JAEHRLICH", "BEI BEDARF"})
        Me.cmbReinintervEinh.Location = New System.Drawing.Point(284, 88)
        Me.cmbReinintervEinh.Name = "cmbReinintervEinh"
        Me.hlp.SetShowHelp(Me.cmbReinintervEinh, True)
        Me.cmbReinintervEinh.Size = New System.Drawing.Size(139, 23)
        Me.cmbReinintervEinh.TabIndex = 6
        '
        'cmbReinbereich
        '
        Me.cmbReinbereich.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbReinbereich.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReinbereich.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReinbereich.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbReinbereich, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbReinbereich, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbReinbereich.Location = New System.Drawing.Point(189, 60)
        Me.cmbReinbereich.Name = "cmbReinbereich"
        Me.hlp.SetShowHelp(Me.cmbReinbereich, True)
        Me.cmbReinbereich.Size = New System.Drawing.Size(306, 23)
        Me.cmbReinbereich.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Reinigungsintervall:"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Reinigungsbereich:"
        '
        'cmdZuw
        '
        Me.cmdZuw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdZuw, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmdZuw, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdZuw.Location = New System.Drawing.Point(503, 390)
        Me.cmdZuw.Name = "cmdZuw"
        Me.hlp.SetShowHelp(Me.cmdZuw, True)
        Me.cmdZuw.Size = New System.Drawing.Size(84, 24)
        Me.cmdZuw.TabIndex = 2
        Me.cmdZuw.Text = "Zuweisen"
        Me.cmdZuw.UseVisualStyleBackColor = True
        '
        'cmbReinkat
        '
        Me.cmbReinkat.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbReinkat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReinkat.DropDownWidth = 480
        Me.cmbReinkat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReinkat.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbReinkat, "reinbeschreibung")
        Me.hlp.SetHelpNavigator(Me.cmbReinkat, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbReinkat.Location = New System.Drawing.Point(189, 31)
        Me.cmbReinkat.Name = "cmbReinkat"
        Me.hlp.SetShowHelp(Me.cmbReinkat, True)
        Me.cmbReinkat.Size = New System.Drawing.Size(346, 23)
        Me.cmbReinkat.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reinigungskategorie:"
        '
        'lblReinUser
        '
        Me.lblReinUser.AutoSize = True
        Me.lblReinUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReinUser.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReinUser.Location = New System.Drawing.Point(161, 395)
        Me.lblReinUser.Margin = New System.Windows.Forms.Padding(3)
        Me.lblReinUser.Name = "lblReinUser"
        Me.lblReinUser.Size = New System.Drawing.Size(32, 15)
        Me.lblReinUser.TabIndex = 70
        Me.lblReinUser.Text = "Nein"
        Me.lblReinUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZuwVon
        '
        Me.lblZuwVon.AutoSize = True
        Me.lblZuwVon.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZuwVon.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblZuwVon.Location = New System.Drawing.Point(14, 395)
        Me.lblZuwVon.Margin = New System.Windows.Forms.Padding(3)
        Me.lblZuwVon.Name = "lblZuwVon"
        Me.lblZuwVon.Size = New System.Drawing.Size(102, 15)
        Me.lblZuwVon.TabIndex = 69
        Me.lblZuwVon.Text = "Zugewiesen von:"
        Me.lblZuwVon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReinDat
        '
        Me.lblReinDat.AutoSize = True
        Me.lblReinDat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReinDat.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReinDat.Location = New System.Drawing.Point(161, 374)
        Me.lblReinDat.Margin = New System.Windows.Forms.Padding(3)
        Me.lblReinDat.Name = "lblReinDat"
        Me.lblReinDat.Size = New System.Drawing.Size(32, 15)
        Me.lblReinDat.TabIndex = 68
        Me.lblReinDat.Text = "Nein"
        Me.lblReinDat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZuwAm
        '
        Me.lblZuwAm.AutoSize = True
        Me.lblZuwAm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZuwAm.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblZuwAm.Location = New System.Drawing.Point(14, 374)
        Me.lblZuwAm.Margin = New System.Windows.Forms.Padding(3)
        Me.lblZuwAm.Name = "lblZuwAm"
        Me.lblZuwAm.Size = New System.Drawing.Size(100, 15)
        Me.lblZuwAm.TabIndex = 67
        Me.lblZuwAm.Text = "Zugewiesen am:"
        Me.lblZuwAm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReinZuw
        '
        Me.lblReinZuw.AutoSize = True
        Me.lblReinZuw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReinZuw.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReinZuw.Location = New System.Drawing.Point(161, 353)
        Me.lblReinZuw.Margin = New System.Windows.Forms.Padding(3)
        Me.lblReinZuw.Name = "lblReinZuw"
        Me.lblReinZuw.Size = New System.Drawing.Size(32, 15)
        Me.lblReinZuw.TabIndex = 65
        Me.lblReinZuw.Text = "Nein"
        Me.lblReinZuw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRoomCount
        '
        Me.lblRoomCount.AutoSize = True
        Me.lblRoomCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomCount.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblRoomCount.Location = New System.Drawing.Point(14, 353)
        Me.lblRoomCount.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRoomCount.Name = "lblRoomCount"
        Me.lblRoomCount.Size = New System.Drawing.Size(137, 15)
        Me.lblRoomCount.TabIndex = 64
        Me.lblRoomCount.Text = "Reinigung zugewiesen:"
        Me.lblRoomCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(211, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 19)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Zuweisung Reinigung"
        '
        'panMain
        '
        Me.panMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMain.Controls.Add(Me.lblNoDataSource)
        Me.panMain.Controls.Add(Me.lblNotSelected)
        Me.panMain.Controls.Add(Me.panFL)
        Me.panMain.Location = New System.Drawing.Point(3, 137)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(591, 564)
        Me.panMain.TabIndex = 8
        '
        'lblNoDataSource
        '
        Me.lblNoDataSource.AutoSize = True
        Me.lblNoDataSource.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoDataSource.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNoDataSource.Location = New System.Drawing.Point(270, 444)
        Me.lblNoDataSource.Name = "lblNoDataSource"
        Me.lblNoDataSource.Size = New System.Drawing.Size(240, 18)
        Me.lblNoDataSource.TabIndex = 11
        Me.lblNoDataSource.Text = "Datenquellen nicht vorhanden!"
        '
        'lblNotSelected
        '
        Me.lblNotSelected.AutoSize = True
        Me.lblNotSelected.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotSelected.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNotSelected.Location = New System.Drawing.Point(57, 444)
        Me.lblNotSelected.Name = "lblNotSelected"
        Me.lblNotSelected.Size = New System.Drawing.Size(174, 18)
        Me.lblNotSelected.TabIndex = 10
        Me.lblNotSelected.Text = "Keine Fläche gewählt!"
        '
        'warnPro
        '
        Me.warnPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.warnPro.ContainerControl = Me
        Me.warnPro.Icon = CType(resources.GetObject("warnPro.Icon"), System.Drawing.Icon)
        '
        'lnklblReinBer
        '
        Me.lnklblReinBer.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lnklblReinBer.AutoSize = True
        Me.lnklblReinBer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReinBer.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReinBer.Location = New System.Drawing.Point(59, 704)
        Me.lnklblReinBer.Name = "lnklblReinBer"
        Me.lnklblReinBer.Size = New System.Drawing.Size(119, 15)
        Me.lnklblReinBer.TabIndex = 10
        Me.lnklblReinBer.TabStop = True
        Me.lnklblReinBer.Text = "Reinigungsbereiche"
        Me.lnklblReinBer.Visible = False
        '
        'lnklblFirmen
        '
        Me.lnklblFirmen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lnklblFirmen.AutoSize = True
        Me.lnklblFirmen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblFirmen.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblFirmen.Location = New System.Drawing.Point(205, 704)
        Me.lnklblFirmen.Name = "lnklblFirmen"
        Me.lnklblFirmen.Size = New System.Drawing.Size(99, 15)
        Me.lnklblFirmen.TabIndex = 11
        Me.lnklblFirmen.TabStop = True
        Me.lnklblFirmen.Text = "Reinigunsfirmen"
        Me.lnklblFirmen.Visible = False
        '
        'lnklblReinKat
        '
        Me.lnklblReinKat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lnklblReinKat.AutoSize = True
        Me.lnklblReinKat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReinKat.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReinKat.Location = New System.Drawing.Point(333, 704)
        Me.lnklblReinKat.Name = "lnklblReinKat"
        Me.lnklblReinKat.Size = New System.Drawing.Size(129, 15)
        Me.lnklblReinKat.TabIndex = 12
        Me.lnklblReinKat.TabStop = True
        Me.lnklblReinKat.Text = "Reinigungskategorien"
        Me.lnklblReinKat.Visible = False
        '
        'errPro
        '
        Me.errPro.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errPro.ContainerControl = Me
        '
        'lnklblReports
        '
        Me.lnklblReports.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lnklblReports.AutoSize = True
        Me.lnklblReports.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnklblReports.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnklblReports.Location = New System.Drawing.Point(486, 704)
        Me.lnklblReports.Name = "lnklblReports"
        Me.lnklblReports.Size = New System.Drawing.Size(52, 15)
        Me.lnklblReports.TabIndex = 13
        Me.lnklblReports.TabStop = True
        Me.lnklblReports.Text = "Berichte"
        Me.lnklblReports.Visible = False
        '
        'cmdReinBer
        '
        Me.cmdReinBer.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.hlp.SetHelpKeyword(Me.cmdReinBer, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmdReinBer, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdReinBer.Location = New System.Drawing.Point(73, 704)
        Me.cmdReinBer.Name = "cmdReinBer"
        Me.hlp.SetShowHelp(Me.cmdReinBer, True)
        Me.cmdReinBer.Size = New System.Drawing.Size(122, 21)
        Me.cmdReinBer.TabIndex = 14
        Me.cmdReinBer.Text = "Reinigungsbereiche"
        Me.cmdReinBer.UseVisualStyleBackColor = True
        '
        'cmdFirmen
        '
        Me.cmdFirmen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.hlp.SetHelpKeyword(Me.cmdFirmen, "reinfirmen")
        Me.hlp.SetHelpNavigator(Me.cmdFirmen, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdFirmen.Location = New System.Drawing.Point(201, 704)
        Me.cmdFirmen.Name = "cmdFirmen"
        Me.hlp.SetShowHelp(Me.cmdFirmen, True)
        Me.cmdFirmen.Size = New System.Drawing.Size(111, 21)
        Me.cmdFirmen.TabIndex = 14
        Me.cmdFirmen.Text = "Reinigungsfirmen"
        Me.cmdFirmen.UseVisualStyleBackColor = True
        '
        'cmdReinKat
        '
        Me.cmdReinKat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.hlp.SetHelpKeyword(Me.cmdReinKat, "reinkategorie")
        Me.hlp.SetHelpNavigator(Me.cmdReinKat, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdReinKat.Location = New System.Drawing.Point(318, 704)
        Me.cmdReinKat.Name = "cmdReinKat"
        Me.hlp.SetShowHelp(Me.cmdReinKat, True)
        Me.cmdReinKat.Size = New System.Drawing.Size(132, 21)
        Me.cmdReinKat.TabIndex = 14
        Me.cmdReinKat.Text = "Reinigungskategorien"
        Me.cmdReinKat.UseVisualStyleBackColor = True
        '
        'panTop
        '
        Me.panTop.Controls.Add(Me.cmdAutomZuw)
        Me.panTop.Controls.Add(Me.Label8)
        Me.panTop.Controls.Add(Me.cmdVersion)
        Me.panTop.Controls.Add(Me.cmbVersion)
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(597, 92)
        Me.panTop.TabIndex = 15
        '
        'cmdAutomZuw
        '
        Me.cmdAutomZuw.Location = New System.Drawing.Point(124, 66)
        Me.cmdAutomZuw.Name = "cmdAutomZuw"
        Me.cmdAutomZuw.Size = New System.Drawing.Size(122, 23)
        Me.cmdAutomZuw.TabIndex = 18
        Me.cmdAutomZuw.Text = "autom. Zuweisung"
        Me.cmdAutomZuw.UseVisualStyleBackColor = True
        Me.cmdAutomZuw.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(411, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Version"
        '
        'cmdVersion
        '
        Me.cmdVersion.Location = New System.Drawing.Point(2, 66)
        Me.cmdVersion.Name = "cmdVersion"
        Me.cmdVersion.Size = New System.Drawing.Size(116, 23)
        Me.cmdVersion.TabIndex = 16
        Me.cmdVersion.Text = "Versionsverwaltung"
        Me.cmdVersion.UseVisualStyleBackColor = True
        '
        'cmbVersion
        '
        Me.cmbVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVersion.FormattingEnabled = True
        Me.cmbVersion.Location = New System.Drawing.Point(459, 68)
        Me.cmbVersion.Name = "cmbVersion"
        Me.cmbVersion.Size = New System.Drawing.Size(134, 21)
        Me.cmbVersion.TabIndex = 15
        '
        'ToolTipZuw
        '
        Me.ToolTipZuw.ShowAlways = True
        '
        'ZuweiRein
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panTop)
        Me.Controls.Add(Me.cmdReinKat)
        Me.Controls.Add(Me.cmdFirmen)
        Me.Controls.Add(Me.cmdReinBer)
        Me.Controls.Add(Me.lnklblReports)
        Me.Controls.Add(Me.lnklblReinKat)
        Me.Controls.Add(Me.lnklblFirmen)
        Me.Controls.Add(Me.lnklblReinBer)
        Me.Controls.Add(Me.panMain)
        Me.Name = "ZuweiRein"
        Me.Size = New System.Drawing.Size(597, 729)
        Me.panFL.ResumeLayout(False)
        Me.panFL.PerformLayout()
        CType(Me.numVerstellungsgrad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        CType(Me.warnPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panTop.ResumeLayout(False)
        Me.panTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panFL As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbReinintervEinh As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReinbereich As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdZuw As System.Windows.Forms.Button
    Friend WithEvents cmbReinkat As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtZR_Zuschlag As System.Windows.Forms.TextBox
    Friend WithEvents cmbNebenReindauerEinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbNebenReinintervEinh As System.Windows.Forms.ComboBox
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents lblNoDataSource As System.Windows.Forms.Label
    Friend WithEvents lblNotSelected As System.Windows.Forms.Label
    Friend WithEvents txtNebenReinBeschr As System.Windows.Forms.TextBox
    Friend WithEvents cmdZuwLoe As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbReininterv As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNebenReininterv As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNebenReindauer As System.Windows.Forms.ComboBox
    Friend WithEvents lblReinZuw As System.Windows.Forms.Label
    Friend WithEvents lblRoomCount As System.Windows.Forms.Label
    Friend WithEvents lblReinUser As System.Windows.Forms.Label
    Friend WithEvents lblZuwVon As System.Windows.Forms.Label
    Friend WithEvents lblReinDat As System.Windows.Forms.Label
    Friend WithEvents lblZuwAm As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents warnPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents lnklblReinBer As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblReinKat As System.Windows.Forms.LinkLabel
    Friend WithEvents lnklblFirmen As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdRaumGrundRein As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents errPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents lnklblReports As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdReinKat As System.Windows.Forms.Button
    Friend WithEvents cmdFirmen As System.Windows.Forms.Button
    Friend WithEvents cmdReinBer As System.Windows.Forms.Button
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdVersion As System.Windows.Forms.Button
    Friend WithEvents cmbVersion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBerZuw As System.Windows.Forms.Button
    Friend WithEvents cmdKatZuw As System.Windows.Forms.Button
    Friend WithEvents cmdIntZuw As System.Windows.Forms.Button
    Friend WithEvents cmdNIntZuw As System.Windows.Forms.Button
    Friend WithEvents cmdZuschlZuw As System.Windows.Forms.Button
    Friend WithEvents cmdNIntBeschrZuw As System.Windows.Forms.Button
    Friend WithEvents cmdNDauerZuw As System.Windows.Forms.Button
    Friend WithEvents ToolTipZuw As System.Windows.Forms.ToolTip
    Friend WithEvents cmdAutomZuw As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents numVerstellungsgrad As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents hlp As ISH.BLL.ISHHelpProvider
    Friend WithEvents cmdVerstellungZuw As System.Windows.Forms.Button
End Class
