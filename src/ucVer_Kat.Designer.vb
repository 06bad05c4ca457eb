<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVer_Kat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVer_Kat))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgKat = New ISH.ISH_DataGridView()
        Me.colReinKat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReinKatDef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colM2ProStunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDoc = New ISH.ISH_LinkColumn()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTaetigkeiten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.hlp = New ISH.BLL.ISHHelpProvider()
        Me.cmdAddKat = New System.Windows.Forms.Button()
        Me.cmdDeleteKat = New System.Windows.Forms.Button()
        CType(Me.dgKat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(345, 381)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdCancel.TabIndex = 88
        Me.cmdCancel.Text = "Änderungen verwerfen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(194, 381)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdSave.TabIndex = 87
        Me.cmdSave.Text = "Änderungen Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 18)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Reinigungskategorien"
        '
        'dgKat
        '
        Me.dgKat.AllowUserToAddRows = False
        Me.dgKat.AllowUserToDeleteRows = False
        Me.dgKat.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgKat.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgKat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgKat.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgKat.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgKat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgKat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReinKat, Me.colReinKatDef, Me.colM2ProStunde, Me.colDoc, Me.colID, Me.colTaetigkeiten})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgKat.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgKat.EnableHeadersVisualStyles = False
        Me.dgKat.Location = New System.Drawing.Point(15, 48)
        Me.dgKat.Name = "dgKat"
        Me.dgKat.RowHeadersVisible = False
        Me.dgKat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgKat.Size = New System.Drawing.Size(469, 327)
        Me.dgKat.TabIndex = 85
        '
        'colReinKat
        '
        Me.colReinKat.DataPropertyName = "REINKAT_BEZ"
        Me.colReinKat.HeaderText = "Reinigungskategorie"
        Me.colReinKat.Name = "colReinKat"
        Me.colReinKat.Width = 260
        '
        'colReinKatDef
        '
        Me.colReinKatDef.DataPropertyName = "REINKAT_DEF"
        Me.colReinKatDef.HeaderText = "Reinigungskat. Definition"
        Me.colReinKatDef.Name = "colReinKatDef"
        Me.colReinKatDef.Width = 200
        '
        'colM2ProStunde
        '
        Me.colM2ProStunde.DataPropertyName = "m2ProStd"
        Me.colM2ProStunde.HeaderText = "m2/h"
        Me.colM2ProStunde.Name = "colM2ProStunde"
        Me.colM2ProStunde.Width = 60
        '
        'colDoc
        '
        Me.colDoc.HeaderText = "Dokumente"
        Me.colDoc.Name = "colDoc"
        Me.colDoc.Text = "Öffnen..."
        Me.colDoc.UseColumnTextForLinkValue = True
        '
        'colID
        '
        Me.colID.DataPropertyName = "REINKAT_ID"
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.Visible = False
        '
        'colTaetigkeiten
        '
        Me.colTaetigkeiten.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTaetigkeiten.DataPropertyName = "taetigkeiten"
        Me.colTaetigkeiten.HeaderText = "Tätigkeiten"
        Me.colTaetigkeiten.Name = "colTaetigkeiten"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(3, 411)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(496, 3)
        Me.Panel3.TabIndex = 90
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(395, 420)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 89
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAddKat
        '
        Me.cmdAddKat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddKat.Location = New System.Drawing.Point(359, 19)
        Me.cmdAddKat.Name = "cmdAddKat"
        Me.cmdAddKat.Size = New System.Drawing.Size(125, 23)
        Me.cmdAddKat.TabIndex = 91
        Me.cmdAddKat.Text = "Kategorie hinzufügen"
        Me.cmdAddKat.UseVisualStyleBackColor = True
        '
        'cmdDeleteKat
        '
        Me.cmdDeleteKat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteKat.Enabled = False
        Me.cmdDeleteKat.Location = New System.Drawing.Point(15, 382)
        Me.cmdDeleteKat.Name = "cmdDeleteKat"
        Me.cmdDeleteKat.Size = New System.Drawing.Size(75, 23)
        Me.cmdDeleteKat.TabIndex = 91
        Me.cmdDeleteKat.Text = "Löschen"
        Me.cmdDeleteKat.UseVisualStyleBackColor = True
        '
        'ucVer_Kat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdDeleteKat)
        Me.Controls.Add(Me.cmdAddKat)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgKat)
        hlp.SetHelpKeyword(Me, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#ReinK" & _
                "ategorie")
        hlp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "ucVer_Kat"
        hlp.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(502, 449)
        CType(Me.dgKat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgKat As ISH.ISH_DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents cmdAddKat As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteKat As System.Windows.Forms.Button
    Friend WithEvents colReinKat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReinKatDef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colM2ProStunde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDoc As ISH.ISH_LinkColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTaetigkeiten As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
