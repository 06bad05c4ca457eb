<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVer_ReinBer
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVer_ReinBer))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCondName = New System.Windows.Forms.TextBox()
        Me.cmbLieg = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbObjekt = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgReinBer = New ISH.ISH_DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdAddBer = New System.Windows.Forms.Button()
        Me.cmbFirma = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbCondition = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.colDelete = New ISH.ISH_LinkColumn()
        Me.colReinBerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReinBer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFirma = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colCond = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPerson = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPersonPNR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPersonZuw = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDoc = New ISH.ISH_LinkColumn()
        Me.colFill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgReinBer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(405, 458)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 92
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Reinigungsbereiche"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel2.Location = New System.Drawing.Point(6, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(498, 3)
        Me.Panel2.TabIndex = 87
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 462)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Name"
        Me.Label2.Visible = False
        '
        'txtCondName
        '
        Me.txtCondName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCondName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCondName.Location = New System.Drawing.Point(93, 459)
        Me.txtCondName.Name = "txtCondName"
        Me.txtCondName.Size = New System.Drawing.Size(255, 21)
        Me.txtCondName.TabIndex = 90
        Me.txtCondName.Visible = False
        '
        'cmbLieg
        '
        Me.cmbLieg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLieg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLieg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLieg.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbLieg, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmbLieg, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbLieg.Location = New System.Drawing.Point(104, 41)
        Me.cmbLieg.Name = "cmbLieg"
        Me.hlp.SetShowHelp(Me.cmbLieg, True)
        Me.cmbLieg.Size = New System.Drawing.Size(276, 23)
        Me.cmbLieg.TabIndex = 93
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 15)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Liegenschaft"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 15)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Objekt"
        '
        'cmbObjekt
        '
        Me.cmbObjekt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbObjekt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbObjekt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbObjekt.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbObjekt, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmbObjekt, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbObjekt.Location = New System.Drawing.Point(103, 70)
        Me.cmbObjekt.Name = "cmbObjekt"
        Me.hlp.SetShowHelp(Me.cmbObjekt, True)
        Me.cmbObjekt.Size = New System.Drawing.Size(277, 23)
        Me.cmbObjekt.TabIndex = 95
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel1.Location = New System.Drawing.Point(6, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(498, 3)
        Me.Panel1.TabIndex = 97
        '
        'dgReinBer
        '
        Me.dgReinBer.AllowUserToAddRows = False
        Me.dgReinBer.AllowUserToDeleteRows = False
        Me.dgReinBer.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgReinBer.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgReinBer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgReinBer.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgReinBer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgReinBer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgReinBer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDelete, Me.colReinBerID, Me.colReinBer, Me.colFirma, Me.colCond, Me.colPerson, Me.colPersonPNR, Me.colPersonZuw, Me.colDoc, Me.colFill})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgReinBer.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgReinBer.EnableHeadersVisualStyles = False
        Me.hlp.SetHelpKeyword(Me.dgReinBer, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.dgReinBer, System.Windows.Forms.HelpNavigator.Topic)
        Me.dgReinBer.Location = New System.Drawing.Point(19, 201)
        Me.dgReinBer.Name = "dgReinBer"
        Me.dgReinBer.RowHeadersVisible = False
        Me.dgReinBer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.hlp.SetShowHelp(Me.dgReinBer, True)
        Me.dgReinBer.Size = New System.Drawing.Size(475, 210)
        Me.dgReinBer.TabIndex = 98
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(6, 447)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(498, 3)
        Me.Panel3.TabIndex = 99
        '
        'cmdAddBer
        '
        Me.cmdAddBer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdAddBer, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmdAddBer, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdAddBer.Image = CType(resources.GetObject("cmdAddBer.Image"), System.Drawing.Image)
        Me.cmdAddBer.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdAddBer.Location = New System.Drawing.Point(386, 150)
        Me.cmdAddBer.Name = "cmdAddBer"
        Me.hlp.SetShowHelp(Me.cmdAddBer, True)
        Me.cmdAddBer.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddBer.TabIndex = 89
        Me.cmdAddBer.Text = "Hinzufügen"
        Me.cmdAddBer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddBer.UseVisualStyleBackColor = True
        '
        'cmbFirma
        '
        Me.cmbFirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFirma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFirma.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbFirma, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmbFirma, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbFirma.Location = New System.Drawing.Point(103, 123)
        Me.cmbFirma.Name = "cmbFirma"
        Me.hlp.SetShowHelp(Me.cmbFirma, True)
        Me.cmbFirma.Size = New System.Drawing.Size(277, 23)
        Me.cmbFirma.TabIndex = 93
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Firma"
        '
        'cmbCondition
        '
        Me.cmbCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCondition.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCondition.FormattingEnabled = True
        Me.hlp.SetHelpKeyword(Me.cmbCondition, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmbCondition, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmbCondition.Location = New System.Drawing.Point(102, 152)
        Me.cmbCondition.Name = "cmbCondition"
        Me.hlp.SetShowHelp(Me.cmbCondition, True)
        Me.cmbCondition.Size = New System.Drawing.Size(278, 23)
        Me.cmbCondition.TabIndex = 95
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 15)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "Kondition"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel4.Location = New System.Drawing.Point(5, 192)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(498, 3)
        Me.Panel4.TabIndex = 97
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdCancel, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmdCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(355, 417)
        Me.cmdCancel.Name = "cmdCancel"
        Me.hlp.SetShowHelp(Me.cmdCancel, True)
        Me.cmdCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdCancel.TabIndex = 101
        Me.cmdCancel.Text = "Änderungen verwerfen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdSave, "reinbereiche")
        Me.hlp.SetHelpNavigator(Me.cmdSave, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(204, 417)
        Me.cmdSave.Name = "cmdSave"
        Me.hlp.SetShowHelp(Me.cmdSave, True)
        Me.cmdSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdSave.TabIndex = 100
        Me.cmdSave.Text = "Änderungen Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'colDelete
        '
        Me.colDelete.HeaderText = ""
        Me.colDelete.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Text = "Löschen"
        Me.colDelete.UseColumnTextForLinkValue = True
        Me.colDelete.Width = 65
        '
        'colReinBerID
        '
        Me.colReinBerID.DataPropertyName = "REINBER_ID"
        Me.colReinBerID.HeaderText = "ReinBerid"
        Me.colReinBerID.Name = "colReinBerID"
        Me.colReinBerID.Visible = False
        '
        'colReinBer
        '
        Me.colReinBer.DataPropertyName = "REINBER_BEZ"
        Me.colReinBer.HeaderText = "Reinigungsbereich"
        Me.colReinBer.Name = "colReinBer"
        Me.colReinBer.Width = 200
        '
        'colFirma
        '
        Me.colFirma.DataPropertyName = "FIRMA_ID"
        DataGridViewCellStyle9.NullValue = "Keine Firma zugewiesen"
        Me.colFirma.DefaultCellStyle = DataGridViewCellStyle9
        Me.colFirma.HeaderText = "Firma"
        Me.colFirma.Name = "colFirma"
        Me.colFirma.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colFirma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colFirma.Width = 200
        '
        'colCond
        '
        Me.colCond.DataPropertyName = "COND_ID"
        DataGridViewCellStyle10.NullValue = "Keine Kondition zugewiesen"
        Me.colCond.DefaultCellStyle = DataGridViewCellStyle10
        Me.colCond.HeaderText = "Kondition"
        Me.colCond.Name = "colCond"
        Me.colCond.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCond.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCond.Width = 130
        '
        'colPerson
        '
        Me.colPerson.DataPropertyName = "PersonZuw"
        Me.colPerson.HeaderText = "Person"
        Me.colPerson.Name = "colPerson"
        Me.colPerson.Width = 200
        '
        'colPersonPNR
        '
        Me.colPersonPNR.DataPropertyName = "PERS_ID"
        Me.colPersonPNR.HeaderText = "PersonPNR"
        Me.colPersonPNR.Name = "colPersonPNR"
        Me.colPersonPNR.Visible = False
        '
        'colPersonZuw
        '
        Me.colPersonZuw.HeaderText = ""
        Me.colPersonZuw.Image = My.Resources.Resources.Profile
        Me.colPersonZuw.Name = "colPersonZuw"
        '
        'colDoc
        '
        Me.colDoc.HeaderText = "Dokumente"
        Me.colDoc.Name = "colDoc"
        Me.colDoc.Text = "Öffnen"
        Me.colDoc.UseColumnTextForLinkValue = True
        '
        'colFill
        '
        Me.colFill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFill.HeaderText = ""
        Me.colFill.Name = "colFill"
        '
        'ucVer_ReinBer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.dgReinBer)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbCondition)
        Me.Controls.Add(Me.cmbObjekt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbFirma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbLieg)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmdAddBer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCondName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucVer_ReinBer"
        Me.Size = New System.Drawing.Size(510, 494)
        CType(Me.dgReinBer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCondName As System.Windows.Forms.TextBox
    Friend WithEvents cmbLieg As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbObjekt As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgReinBer As ISH.ISH_DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdAddBer As System.Windows.Forms.Button
    Friend WithEvents cmbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents hlp As ISH.BLL.ISHHelpProvider
    Friend WithEvents colDelete As ISH.ISH_LinkColumn
    Friend WithEvents colReinBerID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReinBer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFirma As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colCond As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colPerson As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPersonPNR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPersonZuw As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDoc As ISH.ISH_LinkColumn
    Friend WithEvents colFill As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
