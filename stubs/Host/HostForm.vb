' Stand-in for the host program's window: the plan view is a list of the plan's rooms for
' selection; the plug-in panel ZuweiRein sits beside it; below, what the plug-in published for the
' selected room, and the host's notices.
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument
Imports ISH.ISH2DEngine.ISHGraphObjects

Public Class HostForm
    Inherits Form

    Private Const Collector As String = "GarlaRen.DRARALIODataCollector"
    Public ReadOnly Property Manager As New PlugInManager
    Public ReadOnly Property Plugin As New GarlaRen.ZuweiRein
    Private WithEvents cmbPlan As New ComboBox With {.Name = "cmbPlan", .Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents lstRooms As New ListBox With {.Name = "lstRooms", .Dock = DockStyle.Fill, .SelectionMode = SelectionMode.MultiExtended}
    Private ReadOnly txtProperties As New TextBox With {.Name = "txtProperties", .Dock = DockStyle.Bottom, .Height = 220, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Private ReadOnly lblStatus As New Label With {.Name = "lblStatus", .Dock = DockStyle.Bottom, .Height = 20}

    Public Sub New(ByVal PlanPath As String)
        Text = "Host – Plan"
        Size = New Size(1000, 800)
        Dim menu As New MenuStrip
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill}
        split.Panel1.Controls.AddRange(New Control() {lstRooms, cmbPlan, txtProperties})
        split.Panel2.Controls.Add(Plugin)
        Plugin.Dock = DockStyle.Fill
        Plugin.PlugInManager = Manager
        Plugin.ContainerForm = Me
        Plugin.ContainerFormMenu = menu
        Controls.AddRange(New Control() {split, lblStatus, menu})
        split.SplitterDistance = 260
        AddHandler Manager.InformationPublished, AddressOf Manager_InformationPublished
        AddHandler PlugInManager.HelpRequested, AddressOf Manager_HelpRequested

        cmbPlan.Items.AddRange(IO.Directory.GetFiles(IO.Path.GetDirectoryName(IO.Path.GetFullPath(PlanPath)), "*.xml"))
        OpenPlan(IO.Path.GetFullPath(PlanPath))
    End Sub

    ''' <summary>Opens a plan: lists its rooms, lets each provider publish it, then tells the plug-in of the plan and its (empty) selection.</summary>
    Public Sub OpenPlan(ByVal Path As String)
        Dim doc As New XMLDoc(Path)
        XMLDoc.CurrentXMLDoc = doc
        Text = "Host – " & IO.Path.GetFileName(Path)
        lstRooms.Items.Clear()
        lstRooms.Items.AddRange(doc.GraphDoc.Elements.ToArray())
        For Each provider As IElementsDataProvider In Manager.ElementsDataProviders.Values.ToList()
            If provider.SupportsPublishAll Then provider.PublishAll(doc)
        Next
        If Plugin.Created Then
            Plugin.XMLDocChanged(doc)
            Plugin.SelectedGraphElementsChanged(doc.GraphDoc.SelectedObjects)
        End If
        cmbPlan.SelectedItem = Path
    End Sub

    Private Sub cmbPlan_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPlan.SelectionChangeCommitted
        OpenPlan(CStr(cmbPlan.SelectedItem))
    End Sub

    Private Sub lstRooms_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstRooms.SelectedIndexChanged
        Dim selected As New ISH.ISHCollections.ISHHashArrayList
        selected.AddRange(lstRooms.SelectedItems)
        XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects = selected
        Plugin.SelectedGraphElementsChanged(selected)
        ShowProperties()
    End Sub

    Private Sub Manager_InformationPublished(ByVal Target As String, ByVal Topic As String, ByVal Key As String)
        If Key Is Nothing Then lblStatus.Text = "Aktualisieren: " & Target & " " & Topic
        ShowProperties()
    End Sub

    Private Sub Manager_HelpRequested(ByVal Control As Control, ByVal Address As String)
        lblStatus.Text = "Hilfe: " & Address
    End Sub

    ''' <summary>The properties published for the first selected room.</summary>
    Private Sub ShowProperties()
        Dim room As ISHGBase = TryCast(lstRooms.SelectedItem, ISHGBase)
        Dim data As Object = Nothing
        If room Is Nothing OrElse Not Manager.Published.ContainsKey(Collector) OrElse Not Manager.Published(Collector).TryGetValue(room.RKVId, data) Then
            txtProperties.Text = ""
            Return
        End If
        txtProperties.Text = room.RKVId & vbCrLf & String.Join(vbCrLf, DirectCast(data, Dictionary(Of String, ISH.PropertyValue)).Values.Select(Function(p) p.DisplayName & ": " & Convert.ToString(p.Value)))
    End Sub
End Class
