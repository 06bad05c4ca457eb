<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVer_Cond
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVer_Cond))
        Me.optSpezPreis = New System.Windows.Forms.RadioButton()
        Me.txtPM2 = New System.Windows.Forms.TextBox()
        Me.optAllgPreis = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgCond = New ISH.ISH_DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdAddCondition = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCondName = New System.Windows.Forms.TextBox()
        Me.dgCondKat = New ISH.ISH_DataGridView()
        Me.colCKAt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPM2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCChangeDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCChangeUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUNAMECond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCondID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.cmdKatCancel = New System.Windows.Forms.Button()
        Me.cmdKatSave = New System.Windows.Forms.Button()
        Me.cmdZuw = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.colDelete = New ISH.ISH_LinkColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBeschr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCreateDT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangeDT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangeUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKatNachziehen = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgCond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCondKat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'optSpezPreis
        '
        Me.optSpezPreis.AutoSize = True
        Me.optSpezPreis.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.optSpezPreis, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.optSpezPreis, System.Windows.Forms.HelpNavigator.Topic)
        Me.optSpezPreis.Location = New System.Drawing.Point(17, 71)
        Me.optSpezPreis.Name = "optSpezPreis"
        Me.hlp.SetShowHelp(Me.optSpezPreis, True)
        Me.optSpezPreis.Size = New System.Drawing.Size(188, 19)
        Me.optSpezPreis.TabIndex = 66
        Me.optSpezPreis.Text = "Spezieller Preis pro Kategorie"
        Me.optSpezPreis.UseVisualStyleBackColor = True
        '
        'txtPM2
        '
        Me.txtPM2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtPM2, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.txtPM2, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtPM2.Location = New System.Drawing.Point(210, 49)
        Me.txtPM2.Name = "txtPM2"
        Me.hlp.SetShowHelp(Me.txtPM2, True)
        Me.txtPM2.Size = New System.Drawing.Size(107, 21)
        Me.txtPM2.TabIndex = 65
        Me.txtPM2.Text = "0"
        '
        'optAllgPreis
        '
        Me.optAllgPreis.AutoSize = True
        Me.optAllgPreis.Checked = True
        Me.optAllgPreis.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.optAllgPreis, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.optAllgPreis, System.Windows.Forms.HelpNavigator.Topic)
        Me.optAllgPreis.Location = New System.Drawing.Point(17, 50)
        Me.optAllgPreis.Name = "optAllgPreis"
        Me.hlp.SetShowHelp(Me.optAllgPreis, True)
        Me.optAllgPreis.Size = New System.Drawing.Size(183, 19)
        Me.optAllgPreis.TabIndex = 64
        Me.optAllgPreis.TabStop = True
        Me.optAllgPreis.Text = "Allgemeiner Preis/m² in Euro"
        Me.optAllgPreis.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel1.Location = New System.Drawing.Point(4, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 3)
        Me.Panel1.TabIndex = 63
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 18)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Konditionen zu Firmen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 18)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Konditionen zur Firma"
        '
        'dgCond
        '
        Me.dgCond.AllowUserToAddRows = False
        Me.dgCond.AllowUserToDeleteRows = False
        Me.dgCond.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgCond.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgCond.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCond.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCond.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgCond.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCond.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDelete, Me.colName, Me.colBeschr, Me.colCreateDT, Me.colChangeDT, Me.colChangeUID, Me.colUNAME, Me.colKatNachziehen, Me.colID, Me.colFill})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCond.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgCond.EnableHeadersVisualStyles = False
        Me.hlp.SetHelpKeyword(Me.dgCond, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.dgCond, System.Windows.Forms.HelpNavigator.Topic)
        Me.dgCond.Location = New System.Drawing.Point(17, 70)
        Me.dgCond.Name = "dgCond"
        Me.dgCond.RowHeadersVisible = False
        Me.dgCond.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.hlp.SetShowHelp(Me.dgCond, True)
        Me.dgCond.Size = New System.Drawing.Size(449, 125)
        Me.dgCond.TabIndex = 68
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel2.Location = New System.Drawing.Point(4, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(470, 3)
        Me.Panel2.TabIndex = 63
        '
        'cmdAddCondition
        '
        Me.cmdAddCondition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdAddCondition, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdAddCondition, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdAddCondition.Image = CType(resources.GetObject("cmdAddCondition.Image"), System.Drawing.Image)
        Me.cmdAddCondition.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdAddCondition.Location = New System.Drawing.Point(377, 39)
        Me.cmdAddCondition.Name = "cmdAddCondition"
        Me.hlp.SetShowHelp(Me.cmdAddCondition, True)
        Me.cmdAddCondition.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddCondition.TabIndex = 69
        Me.cmdAddCondition.Text = "Hinzufügen"
        Me.cmdAddCondition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddCondition.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Name"
        '
        'txtCondName
        '
        Me.txtCondName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCondName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtCondName, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.txtCondName, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtCondName.Location = New System.Drawing.Point(105, 41)
        Me.txtCondName.Name = "txtCondName"
        Me.hlp.SetShowHelp(Me.txtCondName, True)
        Me.txtCondName.Size = New System.Drawing.Size(255, 21)
        Me.txtCondName.TabIndex = 70
        '
        'dgCondKat
        '
        Me.dgCondKat.AllowUserToAddRows = False
        Me.dgCondKat.AllowUserToDeleteRows = False
        Me.dgCondKat.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgCondKat.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgCondKat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCondKat.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCondKat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgCondKat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCondKat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCKAt, Me.colPM2, Me.colCChangeDate, Me.colCChangeUID, Me.colUNAMECond, Me.colCondID, Me.colFID, Me.colCID, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCondKat.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgCondKat.EnableHeadersVisualStyles = False
        Me.hlp.SetHelpKeyword(Me.dgCondKat, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.dgCondKat, System.Windows.Forms.HelpNavigator.Topic)
        Me.dgCondKat.Location = New System.Drawing.Point(17, 96)
        Me.dgCondKat.Name = "dgCondKat"
        Me.dgCondKat.RowHeadersVisible = False
        Me.dgCondKat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.hlp.SetShowHelp(Me.dgCondKat, True)
        Me.dgCondKat.Size = New System.Drawing.Size(445, 124)
        Me.dgCondKat.TabIndex = 72
        '
        'colCKAt
        '
        Me.colCKAt.DataPropertyName = "REINKAT_BEZ"
        Me.colCKAt.HeaderText = "Kategorie"
        Me.colCKAt.Name = "colCKAt"
        Me.colCKAt.Width = 150
        '
        'colPM2
        '
        Me.colPM2.DataPropertyName = "PM2"
        Me.colPM2.HeaderText = "Peis/m²"
        Me.colPM2.Name = "colPM2"
        Me.colPM2.Width = 60
        '
        'colCChangeDate
        '
        Me.colCChangeDate.DataPropertyName = "ChangeDate"
        Me.colCChangeDate.HeaderText = "Geändert am"
        Me.colCChangeDate.Name = "colCChangeDate"
        Me.colCChangeDate.Width = 130
        '
        'colCChangeUID
        '
        Me.colCChangeUID.DataPropertyName = "ChangeUID"
        Me.colCChangeUID.HeaderText = "UID"
        Me.colCChangeUID.Name = "colCChangeUID"
        Me.colCChangeUID.Visible = False
        Me.colCChangeUID.Width = 110
        '
        'colUNAMECond
        '
        Me.colUNAMECond.DataPropertyName = "UNAME"
        Me.colUNAMECond.HeaderText = "Erstellt von"
        Me.colUNAMECond.Name = "colUNAMECond"
        '
        'colCondID
        '
        Me.colCondID.DataPropertyName = "ID"
        Me.colCondID.HeaderText = "ID"
        Me.colCondID.Name = "colCondID"
        Me.colCondID.Visible = False
        '
        'colFID
        '
        Me.colFID.HeaderText = "FirmaID"
        Me.colFID.Name = "colFID"
        Me.colFID.Visible = False
        '
        'colCID
        '
        Me.colCID.HeaderText = "CondID"
        Me.colCID.Name = "colCID"
        Me.colCID.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdCancel, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(327, 201)
        Me.cmdCancel.Name = "cmdCancel"
        Me.hlp.SetShowHelp(Me.cmdCancel, True)
        Me.cmdCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdCancel.TabIndex = 74
        Me.cmdCancel.Text = "Änderungen verwerfen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdSave, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdSave, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(176, 201)
        Me.cmdSave.Name = "cmdSave"
        Me.hlp.SetShowHelp(Me.cmdSave, True)
        Me.cmdSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdSave.TabIndex = 73
        Me.cmdSave.Text = "Änderungen Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(4, 231)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(470, 3)
        Me.Panel3.TabIndex = 63
        '
        'splMain
        '
        Me.splMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splMain.Location = New System.Drawing.Point(0, 3)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.cmdCancel)
        Me.splMain.Panel1.Controls.Add(Me.Panel3)
        Me.splMain.Panel1.Controls.Add(Me.cmdSave)
        Me.splMain.Panel1.Controls.Add(Me.Panel2)
        Me.splMain.Panel1.Controls.Add(Me.dgCond)
        Me.splMain.Panel1.Controls.Add(Me.Label2)
        Me.splMain.Panel1.Controls.Add(Me.cmdAddCondition)
        Me.splMain.Panel1.Controls.Add(Me.txtCondName)
        Me.splMain.Panel1.Controls.Add(Me.Label1)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.cmdKatCancel)
        Me.splMain.Panel2.Controls.Add(Me.cmdKatSave)
        Me.splMain.Panel2.Controls.Add(Me.cmdZuw)
        Me.splMain.Panel2.Controls.Add(Me.Label6)
        Me.splMain.Panel2.Controls.Add(Me.dgCondKat)
        Me.splMain.Panel2.Controls.Add(Me.Panel1)
        Me.splMain.Panel2.Controls.Add(Me.optSpezPreis)
        Me.splMain.Panel2.Controls.Add(Me.optAllgPreis)
        Me.splMain.Panel2.Controls.Add(Me.txtPM2)
        Me.splMain.Size = New System.Drawing.Size(478, 494)
        Me.splMain.SplitterDistance = 237
        Me.splMain.TabIndex = 75
        '
        'cmdKatCancel
        '
        Me.cmdKatCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdKatCancel, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdKatCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdKatCancel.Image = CType(resources.GetObject("cmdKatCancel.Image"), System.Drawing.Image)
        Me.cmdKatCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKatCancel.Location = New System.Drawing.Point(323, 226)
        Me.cmdKatCancel.Name = "cmdKatCancel"
        Me.hlp.SetShowHelp(Me.cmdKatCancel, True)
        Me.cmdKatCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdKatCancel.TabIndex = 76
        Me.cmdKatCancel.Text = "Änderungen verwerfen"
        Me.cmdKatCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdKatCancel.UseVisualStyleBackColor = True
        '
        'cmdKatSave
        '
        Me.cmdKatSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdKatSave, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdKatSave, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdKatSave.Image = CType(resources.GetObject("cmdKatSave.Image"), System.Drawing.Image)
        Me.cmdKatSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKatSave.Location = New System.Drawing.Point(172, 226)
        Me.cmdKatSave.Name = "cmdKatSave"
        Me.hlp.SetShowHelp(Me.cmdKatSave, True)
        Me.cmdKatSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdKatSave.TabIndex = 75
        Me.cmdKatSave.Text = "Änderungen Speichern"
        Me.cmdKatSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdKatSave.UseVisualStyleBackColor = True
        '
        'cmdZuw
        '
        Me.hlp.SetHelpKeyword(Me.cmdZuw, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.cmdZuw, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdZuw.Image = CType(resources.GetObject("cmdZuw.Image"), System.Drawing.Image)
        Me.cmdZuw.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdZuw.Location = New System.Drawing.Point(337, 47)
        Me.cmdZuw.Name = "cmdZuw"
        Me.hlp.SetShowHelp(Me.cmdZuw, True)
        Me.cmdZuw.Size = New System.Drawing.Size(79, 25)
        Me.cmdZuw.TabIndex = 73
        Me.cmdZuw.Text = "Zuweisen"
        Me.cmdZuw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdZuw.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(377, 503)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 86
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'colDelete
        '
        Me.colDelete.HeaderText = ""
        Me.colDelete.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Text = "Löschen"
        Me.colDelete.UseColumnTextForLinkValue = True
        Me.colDelete.Width = 70
        '
        'colName
        '
        Me.colName.DataPropertyName = "NAME"
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.Width = 150
        '
        'colBeschr
        '
        Me.colBeschr.DataPropertyName = "BESCHREIBUNG"
        Me.colBeschr.HeaderText = "Beschreibung"
        Me.colBeschr.Name = "colBeschr"
        Me.colBeschr.Width = 200
        '
        'colCreateDT
        '
        Me.colCreateDT.DataPropertyName = "CreateDate"
        Me.colCreateDT.HeaderText = "Erstellt am"
        Me.colCreateDT.Name = "colCreateDT"
        Me.colCreateDT.Width = 130
        '
        'colChangeDT
        '
        Me.colChangeDT.DataPropertyName = "ChangeDate"
        Me.colChangeDT.HeaderText = "Geändert am"
        Me.colChangeDT.Name = "colChangeDT"
        Me.colChangeDT.Width = 130
        '
        'colChangeUID
        '
        Me.colChangeUID.DataPropertyName = "ChangeUID"
        Me.colChangeUID.HeaderText = "UID"
        Me.colChangeUID.Name = "colChangeUID"
        Me.colChangeUID.Visible = False
        Me.colChangeUID.Width = 110
        '
        'colUNAME
        '
        Me.colUNAME.DataPropertyName = "UNAME"
        Me.colUNAME.HeaderText = "Erstellt von"
        Me.colUNAME.Name = "colUNAME"
        Me.colUNAME.ReadOnly = True
        '
        'colKatNachziehen
        '
        Me.colKatNachziehen.HeaderText = ""
        Me.colKatNachziehen.Image = CType(resources.GetObject("colKatNachziehen.Image"), System.Drawing.Image)
        Me.colKatNachziehen.Name = "colKatNachziehen"
        Me.colKatNachziehen.ToolTipText = "neu angelegte Kategorien werden hinzugefügt"
        Me.colKatNachziehen.Width = 25
        '
        'colID
        '
        Me.colID.DataPropertyName = "ID"
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.Visible = False
        '
        'colFill
        '
        Me.colFill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFill.HeaderText = ""
        Me.colFill.Name = "colFill"
        '
        'ucVer_Cond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.splMain)
        Me.Name = "ucVer_Cond"
        Me.Size = New System.Drawing.Size(478, 532)
        CType(Me.dgCond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCondKat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.Panel2.PerformLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optSpezPreis As System.Windows.Forms.RadioButton
    Friend WithEvents txtPM2 As System.Windows.Forms.TextBox
    Friend WithEvents optAllgPreis As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgCond As ISH.ISH_DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdAddCondition As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCondName As System.Windows.Forms.TextBox
    Friend WithEvents dgCondKat As ISH.ISH_DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdZuw As System.Windows.Forms.Button
    Friend WithEvents cmdKatCancel As System.Windows.Forms.Button
    Friend WithEvents cmdKatSave As System.Windows.Forms.Button
    Friend WithEvents colCKAt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPM2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCChangeDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCChangeUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUNAMECond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCondID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents colDelete As ISH.ISH_LinkColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBeschr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCreateDT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeDT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKatNachziehen As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFill As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
