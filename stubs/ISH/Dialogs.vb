' Stand-in for the host's dialogs: version administration, automatic assignment, report window,
' document window and person selector. Plain windows that show and edit what they were opened for;
' no report rendering and no document server.
Imports System.Data.Common
Imports ISH.XMLStructure

Namespace ISH.BLL

    Public Interface IFMVersionView
        Property AllowNew As Boolean
        Property AllowDelete As Boolean
        Property AllowCopy As Boolean
        Property AllowBestand As Boolean
        Property AllowEdit As Boolean
        Property BerIdSelectable As Boolean
        Property RKVIdSelectable As Boolean
    End Interface

    ''' <summary>The versions of one business area and key in a grid, editable as the flags allow.</summary>
    Public Class VersionAdminGrid
        Inherits DataGridView
        Implements IFMVersionView

        Public Property AllowNew As Boolean Implements IFMVersionView.AllowNew
            Get
                Return AllowUserToAddRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property
        Public Property AllowDelete As Boolean Implements IFMVersionView.AllowDelete
            Get
                Return AllowUserToDeleteRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToDeleteRows = value
            End Set
        End Property
        Public Property AllowEdit As Boolean Implements IFMVersionView.AllowEdit
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property
        Public Property AllowCopy As Boolean Implements IFMVersionView.AllowCopy
        Public Property AllowBestand As Boolean Implements IFMVersionView.AllowBestand
        Public Property BerIdSelectable As Boolean Implements IFMVersionView.BerIdSelectable
        Public Property RKVIdSelectable As Boolean Implements IFMVersionView.RKVIdSelectable
    End Class

    Public Class FVersionAdmin
        Inherits Form
        Private ReadOnly m_ds As ISHDataSource
        Private ReadOnly m_BerId As Integer
        Private ReadOnly m_RKVId As String
        Private ReadOnly m_Versions As DataTable
        Public ReadOnly Property VersionAdmin As New VersionAdminGrid With {.Name = "VersionAdmin", .Dock = DockStyle.Fill}
        Private WithEvents cmdOK As New Button With {.Name = "cmdOK", .Text = "OK", .Dock = DockStyle.Bottom}

        Public Sub New(ByVal ds As ISHDataSource, ByVal BerId As Integer, ByVal RKVId As String, ByVal UserId As Integer, ByVal BerIds() As Integer)
            m_ds = ds
            m_BerId = BerId
            m_RKVId = RKVId
            Text = "Versionsverwaltung " & RKVId
            m_Versions = ds.RunQuery("SELECT ID, VERSION, NAME, BESTAND FROM FMVERSION WHERE BERID=@berid AND RKV_KEY=@key ORDER BY VERSION",
                                     ds.GetNewParameter("berid", BerId), ds.GetNewParameter("key", RKVId))
            m_Versions.Columns("ID").ReadOnly = True
            m_Versions.Columns("VERSION").ReadOnly = True
            VersionAdmin.DataSource = m_Versions
            Controls.Add(VersionAdmin)
            Controls.Add(cmdOK)
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            m_Versions.Columns("BESTAND").ReadOnly = Not VersionAdmin.AllowBestand
        End Sub

        ''' <summary>Writes the grid's added, changed and deleted versions back.</summary>
        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            VersionAdmin.EndEdit()
            For Each r As DataRow In m_Versions.Rows
                Select Case r.RowState
                    Case DataRowState.Added
                        m_ds.ExcecuteNonQuery("INSERT INTO FMVERSION (BERID, RKV_KEY, VERSION, NAME, BESTAND) " &
                                              "VALUES (@berid, @key, (SELECT COALESCE(MAX(VERSION), 0) + 1 FROM FMVERSION WHERE BERID=@berid AND RKV_KEY=@where), @name, @bestand)",
                                              {m_ds.GetNewParameter("berid", m_BerId), m_ds.GetNewParameter("key", m_RKVId), m_ds.GetNewParameter("where", m_RKVId), m_ds.GetNewParameter("name", r("NAME").ToString()),
                                               m_ds.GetNewParameter("bestand", Not IsDBNull(r("BESTAND")) AndAlso CBool(r("BESTAND")))})
                    Case DataRowState.Modified
                        m_ds.ExcecuteNonQuery("UPDATE FMVERSION SET NAME=@name, BESTAND=@bestand WHERE ID=@id",
                                              {m_ds.GetNewParameter("name", r("NAME").ToString()), m_ds.GetNewParameter("bestand", CBool(r("BESTAND"))), m_ds.GetNewParameter("id", r("ID"))})
                    Case DataRowState.Deleted
                        m_ds.ExcecuteNonQuery("DELETE FROM FMVERSION WHERE ID=@id", {m_ds.GetNewParameter("id", r("ID", DataRowVersion.Original))})
                End Select
            Next
            DialogResult = DialogResult.OK
        End Sub
    End Class

    ''' <summary>Shows what the automatic assignment was opened for.</summary>
    Public Class FAutomZuweisung
        Inherits Form
        Public Sub New(ByVal ds As ISHDataSource, ByVal LiegId As String, ByVal ObjId As String, ByVal AllObjects As Boolean, ByVal FloorId As String)
            Text = "Automatische Zuweisung"
            Controls.Add(New Label With {.Name = "lblInfo", .Dock = DockStyle.Fill,
                                         .Text = "Liegenschaft: " & LiegId & vbCrLf & "Objekt: " & ObjId & vbCrLf & "Geschoss: " & FloorId})
        End Sub
    End Class

End Namespace

Namespace ISH.BLL.LROOE
    ''' <summary>Shows the document key and whether writing is allowed.</summary>
    Public Class FDoc
        Inherits Form
        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property ShowAZColumn As Boolean = True

        Public Sub New(ByVal ds As ISHDataSource, ByVal PlugInManager As PlugInLib.PlugInManager, ByVal DocCategory As Integer, ByVal DocType As Integer, ByVal DocKey As String, ByVal AllowWrite As Boolean)
            Controls.Add(New Label With {.Name = "lblDoc", .Dock = DockStyle.Fill,
                                         .Text = "Dokumente zu " & DocKey & " (" & DocCategory & "/" & DocType & ")" & vbCrLf & If(AllowWrite, "Schreiben erlaubt", "Nur lesen")})
        End Sub
    End Class
End Namespace

Namespace ISH.BLL.Persons
    ''' <summary>Lists the persons of a table (PNR, NAME) for choosing; PNRs and names are comma-separated.</summary>
    Public Class PersonSelector
        Inherits Form
        Private ReadOnly m_ds As ISHDataSource
        Private ReadOnly m_Table As String
        Private ReadOnly m_Preselected As String()
        Private ReadOnly lstPersons As New CheckedListBox With {.Name = "lstPersons", .Dock = DockStyle.Fill, .CheckOnClick = True}
        Public Property ShowVirtuellePersonen As Boolean
        Public Property PNRs As String
        Public Property Names As String

        Public Sub New(ByVal PNRs As String, ByVal BerId As Integer, ByVal ds As ISHDataSource, ByVal Table As String)
            m_ds = ds
            m_Table = Table
            m_Preselected = PNRs.Split(","c)
            Text = "Personen"
            Controls.Add(lstPersons)
            Dim cmdOK As New Button With {.Name = "cmdOK", .Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            AddHandler cmdOK.Click, AddressOf cmdOK_Click
            Controls.Add(cmdOK)
        End Sub

        Public Function ShowSelector(ByVal Owner As IWin32Window) As DialogResult
            Dim persons As DataTable = m_ds.RunQuery("SELECT PNR, NAME FROM " & m_Table & If(ShowVirtuellePersonen, "", " WHERE VIRTUELL=@v") & " ORDER BY NAME", m_ds.GetNewParameter("v", False))
            For Each r As DataRow In persons.Rows
                lstPersons.Items.Add(New KeyValuePair(Of String, String)(CStr(r("PNR")), CStr(r("NAME"))), m_Preselected.Contains(CStr(r("PNR"))))
            Next
            lstPersons.DisplayMember = "Value"
            Return ShowDialog(Owner)
        End Function

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim chosen = lstPersons.CheckedItems.Cast(Of KeyValuePair(Of String, String))()
            PNRs = String.Join(",", chosen.Select(Function(p) p.Key))
            Names = String.Join(", ", chosen.Select(Function(p) p.Value))
        End Sub
    End Class
End Namespace

Namespace ISH.BLL

    Public Enum ReportWindowStyle
        FrameView
    End Enum

    Public Enum EnumReportAusgabe
        Standard
    End Enum

    ''' <summary>A report window: shows the report's name, parameters and objects.</summary>
    Public Class FReports
        Inherits Form
        Private ReadOnly m_Report As String
        Private m_SelectedObjects As String
        Private m_ObjectList As String()
        Private ReadOnly txtInfo As New TextBox With {.Name = "txtInfo", .Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill}
        Public ReadOnly Property ID As Guid = Guid.NewGuid()
        Public ReadOnly Property SQLParameters As New Dictionary(Of String, Object)
        Public Event ArrangeReportWindows As EventHandler
        Public Event MinimizeReportWindows As EventHandler
        Public Event RestoreReportWindows As EventHandler

        Public Sub New(ByVal ReportsPath As String, ByVal Report As String, ByVal ObjectList() As String, ByVal Connection As DbConnection, ByVal SelectedObjects As String, ByVal UserName As String, ByVal Style As ReportWindowStyle, ByVal Ausgabe As EnumReportAusgabe)
            m_Report = Report
            m_ObjectList = ObjectList
            m_SelectedObjects = SelectedObjects
            Text = "Bericht " & Report
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
            For Each b As String In {"Anordnen", "Minimieren", "Wiederherstellen"}
                Dim cmd As New Button With {.Name = "cmd" & b, .Text = b}
                AddHandler cmd.Click, AddressOf WindowButton_Click
                buttons.Controls.Add(cmd)
            Next
            Controls.Add(txtInfo)
            Controls.Add(buttons)
        End Sub

        Public Property SelectedObjects As String
            Get
                Return m_SelectedObjects
            End Get
            Set(ByVal value As String)
                m_SelectedObjects = value
                ShowInfo()
            End Set
        End Property

        Public Property ObjectList As String()
            Get
                Return m_ObjectList
            End Get
            Set(ByVal value As String())
                m_ObjectList = value
                ShowInfo()
            End Set
        End Property

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            ShowInfo()
        End Sub

        Private Sub ShowInfo()
            txtInfo.Text = "Bericht: " & m_Report & vbCrLf &
                           String.Join(vbCrLf, SQLParameters.Select(Function(p) p.Key & " = " & Convert.ToString(p.Value))) & vbCrLf &
                           "Auswahl: " & m_SelectedObjects & vbCrLf & "Objekte: " & String.Join(",", If(m_ObjectList, New String() {}))
        End Sub

        Private Sub WindowButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Select Case DirectCast(sender, Button).Text
                Case "Anordnen" : RaiseEvent ArrangeReportWindows(Me, EventArgs.Empty)
                Case "Minimieren" : RaiseEvent MinimizeReportWindows(Me, EventArgs.Empty)
                Case Else : RaiseEvent RestoreReportWindows(Me, EventArgs.Empty)
            End Select
        End Sub
    End Class

End Namespace
