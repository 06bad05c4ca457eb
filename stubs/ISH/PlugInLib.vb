' Stand-in for the host's plug-in library (ISH.PlugInLib): the plug-in base control, the plug-in
' manager that keeps what plug-ins publish, the header control and the plug-in attributes.
Namespace ISH.PlugInLib

    ''' <summary>
    ''' Imitates the host's plug-in library. PublishInformation keeps data per target and key,
    ''' removes the key when Data is Nothing, skips storing when Key is Nothing, and raises
    ''' InformationPublished in every case. RefreshDWFView raises that event with all three
    ''' arguments Nothing. ShowHelp only raises the shared HelpRequested event. ucHeader turns its
    ''' two button clicks into HelpClicked and ReportClicked.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute
        Public Sub New(ByVal Name As String, ByVal Visible As Boolean, ByVal Title As String)
            Me.Name = Name
            Me.Title = Title
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Title As String
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SecurityInfoAttribute
        Inherits Attribute
        Public Sub New(ByVal Category As String)
            Me.Category = Category
        End Sub
        Public ReadOnly Property Category As String
    End Class

    ''' <summary>A plug-in panel; the host sets its manager and container before showing it.</summary>
    Public Class AbstractPlugInUC
        Inherits UserControl
        Public Property PlugInManager As PlugInManager
        Public Property ContainerForm As Form
        Public Property ContainerFormMenu As MenuStrip

        Public Overridable Sub SelectedGraphElementsChanged(ByVal Elements As ISHCollections.ISHHashArrayList)
        End Sub

        Public Overridable Sub XMLDocChanged(ByVal CurrXMLDoc As XMLStructure.XMLDocument.XMLDoc)
        End Sub
    End Class

    Public Class PlugInManager
        Public ReadOnly Property ElementsDataProviders As New Dictionary(Of String, XMLStructure.IElementsDataProvider)
        ''' <summary>Per target, what was published under each key.</summary>
        Public ReadOnly Property Published As New Dictionary(Of String, Dictionary(Of String, Object))
        ''' <summary>Tells the host window of a publication; key Nothing is a notice to refresh.</summary>
        Public Event InformationPublished(ByVal Target As String, ByVal Topic As String, ByVal Key As String)
        Public Shared Event HelpRequested(ByVal Control As Control, ByVal Address As String)

        Public Shared Property ReportsPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "ISH", "Reports")
        Public Shared Property AppDataPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "ISH")

        Public Sub PublishInformation(ByVal Target As String, ByVal Topic As String, ByVal Key As String, ByVal Data As Object)
            If Key IsNot Nothing Then
                If Not Published.ContainsKey(Target) Then Published(Target) = New Dictionary(Of String, Object)
                If Data Is Nothing Then
                    Published(Target).Remove(Key)
                Else
                    Published(Target)(Key) = Data
                End If
            End If
            RaiseEvent InformationPublished(Target, Topic, Key)
        End Sub

        Public Sub RefreshDWFView()
            RaiseEvent InformationPublished(Nothing, Nothing, Nothing)
        End Sub

        Public Shared Sub ShowHelp(ByVal Control As Control, ByVal Address As String)
            RaiseEvent HelpRequested(Control, Address)
        End Sub
    End Class

    ''' <summary>The host's header: a title with Hilfe and Berichte buttons.</summary>
    Public Class ucHeader
        Inherits UserControl
        Private ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .Font = New Font("Arial", 12, FontStyle.Bold)}
        Private WithEvents cmdHelp As New Button With {.Name = "cmdHelp", .Text = "Hilfe", .Dock = DockStyle.Right}
        Private WithEvents cmdReport As New Button With {.Name = "cmdReport", .Text = "Berichte", .Dock = DockStyle.Right}
        Public Event HelpClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ReportClicked(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Controls.AddRange(New Control() {lblTitle, cmdReport, cmdHelp})
        End Sub

        Public Property Title As String
            Get
                Return lblTitle.Text
            End Get
            Set(ByVal value As String)
                lblTitle.Text = value
            End Set
        End Property

        Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
            RaiseEvent HelpClicked(Me, EventArgs.Empty)
        End Sub

        Private Sub cmdReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReport.Click
            RaiseEvent ReportClicked(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
