<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReinVerwalt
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
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpReinBer = New System.Windows.Forms.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.dgReinBer = New ISH.ISH_DataGridView
        Me.colDel = New ISH.ISH_LinkColumn
        Me.colFirma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.tpReinFirma = New System.Windows.Forms.TabPage
        Me.panFirmaCont = New System.Windows.Forms.Panel
        Me.panFirma = New System.Windows.Forms.Panel
        Me.tpKat = New System.Windows.Forms.TabPage
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tpReinBer.SuspendLayout()
        CType(Me.dgReinBer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpReinFirma.SuspendLayout()
        Me.panFirmaCont.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tpReinBer)
        Me.tabMain.Controls.Add(Me.tpReinFirma)
        Me.tabMain.Controls.Add(Me.tpKat)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(517, 557)
        Me.tabMain.TabIndex = 0
        '
        'tpReinBer
        '
        Me.tpReinBer.Controls.Add(Me.CheckBox1)
        Me.tpReinBer.Controls.Add(Me.Label8)
        Me.tpReinBer.Controls.Add(Me.Label7)
        Me.tpReinBer.Controls.Add(Me.Panel3)
        Me.tpReinBer.Controls.Add(Me.Label3)
        Me.tpReinBer.Controls.Add(Me.dgReinBer)
        Me.tpReinBer.Controls.Add(Me.Label2)
        Me.tpReinBer.Controls.Add(Me.Label1)
        Me.tpReinBer.Controls.Add(Me.ComboBox3)
        Me.tpReinBer.Controls.Add(Me.ComboBox2)
        Me.tpReinBer.Controls.Add(Me.ComboBox1)
        Me.tpReinBer.Location = New System.Drawing.Point(4, 22)
        Me.tpReinBer.Name = "tpReinBer"
        Me.tpReinBer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpReinBer.Size = New System.Drawing.Size(509, 531)
        Me.tpReinBer.TabIndex = 0
        Me.tpReinBer.Text = "Reinigungsbereiche"
        Me.tpReinBer.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(18, 94)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(99, 19)
        Me.CheckBox1.TabIndex = 59
        Me.CheckBox1.Text = "Alle Anzeigen"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(250, 18)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "Liegenschaft und Objekt wählen"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 18)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Reinigungsbereiche"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel3.Location = New System.Drawing.Point(6, 119)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(497, 3)
        Me.Panel3.TabIndex = 56
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Firma"
        '
        'dgReinBer
        '
        Me.dgReinBer.AllowUserToAddRows = False
        Me.dgReinBer.AllowUserToDeleteRows = False
        Me.dgReinBer.BackgroundColor = System.Drawing.Color.White
        Me.dgReinBer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgReinBer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgReinBer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDel, Me.colFirma})
        Me.dgReinBer.Location = New System.Drawing.Point(18, 196)
        Me.dgReinBer.Name = "dgReinBer"
        Me.dgReinBer.ReadOnly = True
        Me.dgReinBer.RowHeadersVisible = False
        Me.dgReinBer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgReinBer.Size = New System.Drawing.Size(410, 200)
        Me.dgReinBer.TabIndex = 5
        '
        'colDel
        '
        Me.colDel.HeaderText = ""
        Me.colDel.Name = "colDel"
        Me.colDel.ReadOnly = True
        Me.colDel.Width = 80
        '
        'colFirma
        '
        Me.colFirma.HeaderText = "Firma"
        Me.colFirma.Name = "colFirma"
        Me.colFirma.ReadOnly = True
        Me.colFirma.Width = 240
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Objekt"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Liegenschaft"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(101, 169)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(327, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(101, 69)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(195, 23)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(101, 42)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(327, 23)
        Me.ComboBox1.TabIndex = 0
        '
        'tpReinFirma
        '
        Me.tpReinFirma.Controls.Add(Me.panFirmaCont)
        Me.tpReinFirma.Location = New System.Drawing.Point(4, 22)
        Me.tpReinFirma.Name = "tpReinFirma"
        Me.tpReinFirma.Padding = New System.Windows.Forms.Padding(3)
        Me.tpReinFirma.Size = New System.Drawing.Size(509, 531)
        Me.tpReinFirma.TabIndex = 1
        Me.tpReinFirma.Text = "Firmen und Konditionen"
        Me.tpReinFirma.UseVisualStyleBackColor = True
        '
        'panFirmaCont
        '
        Me.panFirmaCont.AutoScroll = True
        Me.panFirmaCont.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.panFirmaCont.BackColor = System.Drawing.Color.White
        Me.panFirmaCont.Controls.Add(Me.panFirma)
        Me.panFirmaCont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panFirmaCont.Location = New System.Drawing.Point(3, 3)
        Me.panFirmaCont.Name = "panFirmaCont"
        Me.panFirmaCont.Size = New System.Drawing.Size(503, 525)
        Me.panFirmaCont.TabIndex = 10
        '
        'panFirma
        '
        Me.panFirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panFirma.Location = New System.Drawing.Point(0, 0)
        Me.panFirma.Name = "panFirma"
        Me.panFirma.Size = New System.Drawing.Size(500, 515)
        Me.panFirma.TabIndex = 11
        '
        'tpKat
        '
        Me.tpKat.Location = New System.Drawing.Point(4, 22)
        Me.tpKat.Name = "tpKat"
        Me.tpKat.Padding = New System.Windows.Forms.Padding(3)
        Me.tpKat.Size = New System.Drawing.Size(509, 531)
        Me.tpKat.TabIndex = 2
        Me.tpKat.Text = "Kategorien"
        Me.tpKat.UseVisualStyleBackColor = True
        '
        'ReinVerwalt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.tabMain)
        Me.MinimumSize = New System.Drawing.Size(517, 557)
        Me.Name = "ReinVerwalt"
        Me.Size = New System.Drawing.Size(517, 557)
        Me.tabMain.ResumeLayout(False)
        Me.tpReinBer.ResumeLayout(False)
        Me.tpReinBer.PerformLayout()
        CType(Me.dgReinBer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpReinFirma.ResumeLayout(False)
        Me.panFirmaCont.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpReinBer As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents tpReinFirma As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents tpKat As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgReinBer As ISH.ISH_DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents colDel As ISH.ISH_LinkColumn
    Friend WithEvents colFirma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents panFirmaCont As System.Windows.Forms.Panel
    Friend WithEvents panFirma As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
