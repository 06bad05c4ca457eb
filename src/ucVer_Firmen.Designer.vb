<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ucVer_Firmen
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVer_Firmen))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCond = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdAddFirma = New System.Windows.Forms.Button
        Me.panMain = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBeschreibung = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkIntExtFirma = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.dgFirmen = New ISH.ISH_DataGridView
        Me.colFdelete = New ISH.ISH_LinkColumn
        Me.colFFirma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFBeschr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFExtern = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colCreateDT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChangeDT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChangeUID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChangeUIDView = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDoc = New ISH.ISH_LinkColumn
        Me.colFID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFill = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.hlp = New ISH.BLL.ISHHelpProvider
        Me.panMain.SuspendLayout()
        CType(Me.dgFirmen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCond
        '
        Me.cmdCond.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCond.Enabled = False
        Me.hlp.SetHelpKeyword(Me.cmdCond, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rei" & _
                "nFirmen")
        Me.hlp.SetHelpNavigator(Me.cmdCond, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdCond.Image = CType(resources.GetObject("cmdCond.Image"), System.Drawing.Image)
        Me.cmdCond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCond.Location = New System.Drawing.Point(10, 401)
        Me.cmdCond.Name = "cmdCond"
        Me.hlp.SetShowHelp(Me.cmdCond, True)
        Me.cmdCond.Size = New System.Drawing.Size(90, 24)
        Me.cmdCond.TabIndex = 87
        Me.cmdCond.Text = "Konditionen"
        Me.cmdCond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdCond, "Verlatet die Konditionen dieser Firma.")
        Me.cmdCond.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdCancel, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rei" & _
                "nFirmen")
        Me.hlp.SetHelpNavigator(Me.cmdCancel, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(304, 401)
        Me.cmdCancel.Name = "cmdCancel"
        Me.hlp.SetShowHelp(Me.cmdCancel, True)
        Me.cmdCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdCancel.TabIndex = 84
        Me.cmdCancel.Text = "Änderungen verwerfen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Verwirft alle Änderungen die sie an den Firmen vorgenommen haben.")
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdSave, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rei" & _
                "nFirmen")
        Me.hlp.SetHelpNavigator(Me.cmdSave, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(153, 401)
        Me.cmdSave.Name = "cmdSave"
        Me.hlp.SetShowHelp(Me.cmdSave, True)
        Me.cmdSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdSave.TabIndex = 83
        Me.cmdSave.Text = "Änderungen Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Speichert alle Änderungen die sie an den Firmen vorgenommen haben.")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdAddFirma
        '
        Me.cmdAddFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hlp.SetHelpKeyword(Me.cmdAddFirma, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rei" & _
                "nFirmen")
        Me.hlp.SetHelpNavigator(Me.cmdAddFirma, System.Windows.Forms.HelpNavigator.Topic)
        Me.cmdAddFirma.Image = CType(resources.GetObject("cmdAddFirma.Image"), System.Drawing.Image)
        Me.cmdAddFirma.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdAddFirma.Location = New System.Drawing.Point(354, 142)
        Me.cmdAddFirma.Name = "cmdAddFirma"
        Me.hlp.SetShowHelp(Me.cmdAddFirma, True)
        Me.cmdAddFirma.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddFirma.TabIndex = 74
        Me.cmdAddFirma.Text = "Hinzufügen"
        Me.cmdAddFirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdAddFirma, "Legt eine neue Firma mit den oben angegebenen Daten an.")
        Me.cmdAddFirma.UseVisualStyleBackColor = True
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.cmdCond)
        Me.panMain.Controls.Add(Me.Panel3)
        Me.panMain.Controls.Add(Me.cmdClose)
        Me.panMain.Controls.Add(Me.cmdCancel)
        Me.panMain.Controls.Add(Me.cmdSave)
        Me.panMain.Controls.Add(Me.Label3)
        Me.panMain.Controls.Add(Me.Panel1)
        Me.panMain.Controls.Add(Me.Label2)
        Me.panMain.Controls.Add(Me.txtBeschreibung)
        Me.panMain.Controls.Add(Me.Label1)
        Me.panMain.Controls.Add(Me.Panel2)
        Me.panMain.Controls.Add(Me.chkIntExtFirma)
        Me.panMain.Controls.Add(Me.Label5)
        Me.panMain.Controls.Add(Me.txtName)
        Me.panMain.Controls.Add(Me.cmdAddFirma)
        Me.panMain.Controls.Add(Me.dgFirmen)
        Me.panMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMain.Location = New System.Drawing.Point(0, 0)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(455, 476)
        Me.panMain.TabIndex = 72
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(5, 431)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(446, 3)
        Me.Panel3.TabIndex = 86
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(354, 440)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 85
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 18)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Vorhandene Firmen"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel1.Location = New System.Drawing.Point(5, 173)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 3)
        Me.Panel1.TabIndex = 81
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 15)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Beschreibung"
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBeschreibung.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtBeschreibung, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.txtBeschreibung, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtBeschreibung.Location = New System.Drawing.Point(94, 76)
        Me.txtBeschreibung.Multiline = True
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.hlp.SetShowHelp(Me.txtBeschreibung, True)
        Me.txtBeschreibung.Size = New System.Drawing.Size(349, 45)
        Me.txtBeschreibung.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Name"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel2.Location = New System.Drawing.Point(6, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(446, 3)
        Me.Panel2.TabIndex = 77
        '
        'chkIntExtFirma
        '
        Me.chkIntExtFirma.AutoSize = True
        Me.chkIntExtFirma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.chkIntExtFirma, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.chkIntExtFirma, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkIntExtFirma.Location = New System.Drawing.Point(94, 127)
        Me.chkIntExtFirma.Name = "chkIntExtFirma"
        Me.hlp.SetShowHelp(Me.chkIntExtFirma, True)
        Me.chkIntExtFirma.Size = New System.Drawing.Size(60, 19)
        Me.chkIntExtFirma.TabIndex = 76
        Me.chkIntExtFirma.Text = "Extern"
        Me.chkIntExtFirma.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 18)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Firmen Anlegen"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlp.SetHelpKeyword(Me.txtName, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rein" & _
                "Firmen")
        Me.hlp.SetHelpNavigator(Me.txtName, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtName.Location = New System.Drawing.Point(94, 49)
        Me.txtName.Name = "txtName"
        Me.hlp.SetShowHelp(Me.txtName, True)
        Me.txtName.Size = New System.Drawing.Size(222, 21)
        Me.txtName.TabIndex = 73
        '
        'dgFirmen
        '
        Me.dgFirmen.AllowUserToAddRows = False
        Me.dgFirmen.AllowUserToDeleteRows = False
        Me.dgFirmen.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgFirmen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgFirmen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgFirmen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFirmen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgFirmen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFirmen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFdelete, Me.colFFirma, Me.colFBeschr, Me.colFExtern, Me.colCreateDT, Me.colChangeDT, Me.colChangeUID, Me.colChangeUIDView, Me.colDoc, Me.colFID, Me.colFill})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFirmen.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgFirmen.EnableHeadersVisualStyles = False
        Me.hlp.SetHelpKeyword(Me.dgFirmen, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#Rei" & _
                "nFirmen")
        Me.hlp.SetHelpNavigator(Me.dgFirmen, System.Windows.Forms.HelpNavigator.Topic)
        Me.dgFirmen.Location = New System.Drawing.Point(10, 222)
        Me.dgFirmen.Name = "dgFirmen"
        Me.dgFirmen.RowHeadersVisible = False
        Me.dgFirmen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.hlp.SetShowHelp(Me.dgFirmen, True)
        Me.dgFirmen.Size = New System.Drawing.Size(433, 171)
        Me.dgFirmen.TabIndex = 72
        '
        'colFdelete
        '
        Me.colFdelete.HeaderText = ""
        Me.colFdelete.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.colFdelete.Name = "colFdelete"
        Me.colFdelete.Text = "Löschen"
        Me.colFdelete.UseColumnTextForLinkValue = True
        Me.colFdelete.Width = 70
        '
        'colFFirma
        '
        Me.colFFirma.DataPropertyName = "NAME"
        Me.colFFirma.HeaderText = "Firma"
        Me.colFFirma.Name = "colFFirma"
        Me.colFFirma.Width = 150
        '
        'colFBeschr
        '
        Me.colFBeschr.DataPropertyName = "BESCHREIBUNG"
        Me.colFBeschr.HeaderText = "Beschreibung"
        Me.colFBeschr.Name = "colFBeschr"
        Me.colFBeschr.Width = 200
        '
        'colFExtern
        '
        Me.colFExtern.DataPropertyName = "EXTERN"
        Me.colFExtern.HeaderText = "Extern"
        Me.colFExtern.Name = "colFExtern"
        Me.colFExtern.Width = 50
        '
        'colCreateDT
        '
        Me.colCreateDT.DataPropertyName = "CreateDate"
        Me.colCreateDT.HeaderText = "Erstellt am"
        Me.colCreateDT.Name = "colCreateDT"
        Me.colCreateDT.ReadOnly = True
        Me.colCreateDT.Width = 130
        '
        'colChangeDT
        '
        Me.colChangeDT.DataPropertyName = "ChangeDate"
        Me.colChangeDT.HeaderText = "Geändert am"
        Me.colChangeDT.Name = "colChangeDT"
        Me.colChangeDT.ReadOnly = True
        Me.colChangeDT.Width = 130
        '
        'colChangeUID
        '
        Me.colChangeUID.DataPropertyName = "ChangeUID"
        Me.colChangeUID.HeaderText = "UID"
        Me.colChangeUID.Name = "colChangeUID"
        Me.colChangeUID.ReadOnly = True
        Me.colChangeUID.Visible = False
        Me.colChangeUID.Width = 110
        '
        'colChangeUIDView
        '
        Me.colChangeUIDView.DataPropertyName = "UNAME"
        Me.colChangeUIDView.HeaderText = "Erstellt von"
        Me.colChangeUIDView.Name = "colChangeUIDView"
        Me.colChangeUIDView.ReadOnly = True
        '
        'colDoc
        '
        Me.colDoc.HeaderText = "Dokumente"
        Me.colDoc.Name = "colDoc"
        Me.colDoc.Text = "Öffnen"
        Me.colDoc.UseColumnTextForLinkValue = True
        '
        'colFID
        '
        Me.colFID.DataPropertyName = "ID"
        Me.colFID.HeaderText = "ID"
        Me.colFID.Name = "colFID"
        Me.colFID.Visible = False
        '
        'colFill
        '
        Me.colFill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFill.HeaderText = ""
        Me.colFill.Name = "colFill"
        '
        'ucVer_Firmen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Name = "ucVer_Firmen"
        Me.Size = New System.Drawing.Size(455, 476)
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        CType(Me.dgFirmen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents cmdCond As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkIntExtFirma As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddFirma As System.Windows.Forms.Button
    Friend WithEvents dgFirmen As ISH.ISH_DataGridView
    Friend WithEvents colFdelete As ISH.ISH_LinkColumn
    Friend WithEvents colFFirma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFBeschr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFExtern As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCreateDT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeDT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeUIDView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDoc As ISH.ISH_LinkColumn
    Friend WithEvents colFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFill As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider

End Class
