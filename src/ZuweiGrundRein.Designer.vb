<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZuweiGrundRein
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuweiGrundRein))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgGRein = New ISH.ISH_DataGridView()
        Me.cmdAddRein = New System.Windows.Forms.Button()
        Me.txtRein = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.colDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBeschr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTuersnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRBNR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRKVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAutoid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colFill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgGRein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(6, 253)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(446, 3)
        Me.Panel3.TabIndex = 92
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(355, 262)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 91
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(305, 223)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(139, 24)
        Me.cmdCancel.TabIndex = 90
        Me.cmdCancel.Text = "Änderungen verwerfen"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(154, 223)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(145, 24)
        Me.cmdSave.TabIndex = 89
        Me.cmdSave.Text = "Änderungen Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(120, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(214, 18)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Zuweisung Grundreinigung"
        '
        'dgGRein
        '
        Me.dgGRein.AllowUserToAddRows = False
        Me.dgGRein.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgGRein.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgGRein.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgGRein.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGRein.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgGRein.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGRein.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDatum, Me.colBeschr, Me.colTuersnr, Me.colRBNR, Me.colRKVID, Me.colFID, Me.colAutoid, Me.colDelete, Me.colFill})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgGRein.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgGRein.EnableHeadersVisualStyles = False
        Me.dgGRein.Location = New System.Drawing.Point(11, 89)
        Me.dgGRein.Name = "dgGRein"
        Me.dgGRein.RowHeadersVisible = False
        Me.dgGRein.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgGRein.Size = New System.Drawing.Size(433, 126)
        Me.dgGRein.TabIndex = 87
        '
        'cmdAddRein
        '
        Me.cmdAddRein.Image = CType(resources.GetObject("cmdAddRein.Image"), System.Drawing.Image)
        Me.cmdAddRein.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdAddRein.Location = New System.Drawing.Point(355, 58)
        Me.cmdAddRein.Name = "cmdAddRein"
        Me.cmdAddRein.Size = New System.Drawing.Size(89, 25)
        Me.cmdAddRein.TabIndex = 93
        Me.cmdAddRein.Text = "Hinzufügen"
        Me.cmdAddRein.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddRein.UseVisualStyleBackColor = True
        '
        'txtRein
        '
        Me.txtRein.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRein.Location = New System.Drawing.Point(11, 60)
        Me.txtRein.Name = "txtRein"
        Me.txtRein.Size = New System.Drawing.Size(325, 21)
        Me.txtRein.TabIndex = 94
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel1.Location = New System.Drawing.Point(6, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 3)
        Me.Panel1.TabIndex = 92
        '
        'colDatum
        '
        Me.colDatum.DataPropertyName = "DATUM"
        Me.colDatum.HeaderText = "Datum"
        Me.colDatum.MaxInputLength = 8
        Me.colDatum.Name = "colDatum"
        '
        'colBeschr
        '
        Me.colBeschr.DataPropertyName = "BESCHREIBUNG"
        Me.colBeschr.HeaderText = "Beschreibung"
        Me.colBeschr.MaxInputLength = 250
        Me.colBeschr.Name = "colBeschr"
        Me.colBeschr.Width = 290
        '
        'colTuersnr
        '
        Me.colTuersnr.DataPropertyName = "tuersnr"
        Me.colTuersnr.HeaderText = "Türschildnummer"
        Me.colTuersnr.MaxInputLength = 50
        Me.colTuersnr.Name = "colTuersnr"
        Me.colTuersnr.ReadOnly = True
        Me.colTuersnr.Width = 120
        '
        'colRBNR
        '
        Me.colRBNR.DataPropertyName = "raumbuchnummer"
        Me.colRBNR.HeaderText = "Raumbuchnr."
        Me.colRBNR.MaxInputLength = 250
        Me.colRBNR.Name = "colRBNR"
        Me.colRBNR.ReadOnly = True
        '
        'colRKVID
        '
        Me.colRKVID.DataPropertyName = "raum_id"
        Me.colRKVID.HeaderText = "RKV-ID"
        Me.colRKVID.MaxInputLength = 200
        Me.colRKVID.Name = "colRKVID"
        Me.colRKVID.ReadOnly = True
        Me.colRKVID.Width = 150
        '
        'colFID
        '
        Me.colFID.DataPropertyName = "RAUM_ID"
        Me.colFID.HeaderText = "ID"
        Me.colFID.MaxInputLength = 200
        Me.colFID.Name = "colFID"
        Me.colFID.Visible = False
        '
        'colAutoid
        '
        Me.colAutoid.DataPropertyName = "id"
        Me.colAutoid.HeaderText = "autoid"
        Me.colAutoid.MaxInputLength = 200
        Me.colAutoid.Name = "colAutoid"
        Me.colAutoid.Visible = False
        '
        'colDelete
        '
        Me.colDelete.HeaderText = ""
        Me.colDelete.Image = CType(resources.GetObject("colDelete.Image"), System.Drawing.Image)
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Width = 20
        '
        'colFill
        '
        Me.colFill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFill.HeaderText = ""
        Me.colFill.Name = "colFill"
        '
        'ZuweiGrundRein
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtRein)
        Me.Controls.Add(Me.cmdAddRein)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgGRein)
        Me.Name = "ZuweiGrundRein"
        Me.Size = New System.Drawing.Size(455, 290)
        CType(Me.dgGRein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgGRein As ISH.ISH_DataGridView
    Friend WithEvents cmdAddRein As System.Windows.Forms.Button
    Friend WithEvents txtRein As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colDatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBeschr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTuersnr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRBNR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRKVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAutoid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colFill As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
