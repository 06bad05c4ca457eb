' Stand-in for the host's business layer and helpers (ISH.BLL, ISH): object keys from the current
' plan, the version table, a parameterised insert, logging, settings, help and themed controls.
Imports System.Data.Common
Imports ISH.XMLStructure
Imports ISH.XMLStructure.XMLDocument
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports log4net

Namespace ISH

    ''' <summary>One published property of an element.</summary>
    Public Class PropertyValue
        Public Sub New(ByVal Name As String, ByVal Value As Object, ByVal DisplayName As String, ByVal Category As String, ByVal Description As String, ByVal TypeName As String)
            Me.Name = Name
            Me.Value = Value
            Me.DisplayName = DisplayName
            Me.Category = Category
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
        Public ReadOnly Property DisplayName As String
        Public ReadOnly Property Category As String
    End Class

    Public Class LogHandler
        Public Shared Sub LogError(ByVal Source As Type, ByVal Message As String, ByVal ex As Exception)
            LogManager.GetLogger(Source).Error(Message, ex)
        End Sub

        Public Shared Sub ShowError(ByVal Source As Type, ByVal Message As String, ByVal ex As Exception)
            LogError(Source, Message, ex)
            MessageBox.Show(Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>The host's settings: an environment variable of the key's name, else the default.</summary>
    Public Class PropertyService
        Public Shared Function [Get](Of T)(ByVal Key As String, ByVal DefaultValue As T) As T
            Dim value As String = Environment.GetEnvironmentVariable(Key)
            If value Is Nothing Then Return DefaultValue
            Return CType(Convert.ChangeType(value, GetType(T)), T)
        End Function
    End Class

    Public Class ISH_DataGridView
        Inherits DataGridView
    End Class

    Public Class ISH_LinkColumn
        Inherits DataGridViewLinkColumn
    End Class

End Namespace

Namespace ISH.ISH_Theming
    Public Class Theme
        Public Property AccentColor As Color = Color.SteelBlue
    End Class

    Public Class Theming
        Public Shared Property CurrentTheme As New Theme
    End Class
End Namespace

Namespace ISH.BLL

    Public Class ISHHelpProvider
        Inherits HelpProvider
        ''' <summary>The host's help file, whose topics the designer files name.</summary>
        Public Sub InitializeHelpNamespaceFromType(ByVal T As Type)
            HelpNamespace = "hilfesystem.chm"
        End Sub
    End Class

    ''' <summary>Inserts one row into a table from the named values added.</summary>
    Public Class InsertUpateManager
        Private ReadOnly m_ds As ISHDataSource
        Private ReadOnly m_Table As String
        Private ReadOnly m_Values As New List(Of KeyValuePair(Of String, Object))

        Public Sub New(ByVal ds As ISHDataSource, ByVal Table As String)
            m_ds = ds
            m_Table = Table
        End Sub

        Public Sub AddDataParameter(ByVal Column As String, ByVal Value As Object)
            m_Values.Add(New KeyValuePair(Of String, Object)(Column, Value))
        End Sub

        Public Sub PerformInsert()
            Dim columns As String = String.Join(",", m_Values.Select(Function(v) v.Key))
            Dim names As String = String.Join(",", m_Values.Select(Function(v) "@" & v.Key))
            m_ds.ExcecuteNonQuery("INSERT INTO " & m_Table & " (" & columns & ") VALUES (" & names & ")",
                                  m_Values.Select(Function(v) m_ds.GetNewParameter(v.Key, v.Value)).ToArray())
        End Sub
    End Class

    ''' <summary>The host's versions (table FMVERSION), kept per business area and property id.</summary>
    Public Class FMVersionLayer
        Private Const VersionQuery As String = "SELECT ID, NAME, BESTAND, VERSION FROM FMVERSION WHERE BERID=@berid AND RKV_KEY=@key"

        Public Shared Function GetVersionsByBerIdAndRKVId(ByVal ds As ISHDataSource, ByVal BerId As Integer, ByVal RKVId As String, ByVal OnlyBestand As Boolean) As DataTable
            Dim parameters As New List(Of DbParameter) From {ds.GetNewParameter("berid", BerId), ds.GetNewParameter("key", RKVId)}
            If OnlyBestand Then parameters.Add(ds.GetNewParameter("b", True))
            Return ds.RunQuery(VersionQuery & If(OnlyBestand, " AND BESTAND=@b", "") & " ORDER BY VERSION", parameters.ToArray())
        End Function

        Public Shared Function GetVersionBestandByBerIdAndRKVId(ByVal ds As ISHDataSource, ByVal BerId As Integer, ByVal RKVId As String) As DataTable
            Return GetVersionsByBerIdAndRKVId(ds, BerId, RKVId, True)
        End Function

        Public Shared Function ExitsBestandversionByRKVID(ByVal ds As ISHDataSource, ByVal BerId As Integer, ByVal RKVId As String) As DataTable
            Return GetVersionsByBerIdAndRKVId(ds, BerId, RKVId, True)
        End Function
    End Class

End Namespace

Namespace ISH.BLL.Common

    ''' <summary>Keys of the current (or given) plan's elements. Rooms are on layer NETTOFLAECHE.</summary>
    Public Class ObjectKeyProvider
        Private Const RoomLayer As String = "NETTOFLAECHE"
        Private Const WindowLayer As String = "FENSTER"

        Private Shared Function Keys(ByVal Doc As XMLDoc, ByVal Layer As String, ByVal Length As Integer, ByVal OnlySelected As Boolean) As String()
            If Doc Is Nothing Then Return Nothing
            Dim source As IList = If(OnlySelected, Doc.GraphDoc.SelectedObjects, Doc.GraphDoc.Elements)
            Dim result As String() = source.OfType(Of ISHGBase)().Where(Function(g) g.Layer = Layer AndAlso g.RKVId.Length >= Length) _
                                           .Select(Function(g) g.RKVId.Substring(0, If(Length = 0, g.RKVId.Length, Length))).Distinct().ToArray()
            Return If(result.Length = 0, Nothing, result)
        End Function

        Private Shared Function SQLIn(ByVal Ids() As String) As String
            Return If(Ids Is Nothing, String.Empty, String.Join("','", Ids.Select(Function(i) i.Replace("'", "''"))))
        End Function

        Public Shared Function GetFloorIds_FromROOMs_Arr() As String()
            Return Keys(XMLDoc.CurrentXMLDoc, RoomLayer, 14, False)
        End Function

        Public Shared Function GetFloorIds_FromROOMs_Arr(ByVal Doc As XMLDoc) As String()
            Return Keys(Doc, RoomLayer, 14, False)
        End Function

        Public Shared Function GetFloorIds_FromROOMs_SQLIn() As String
            Return SQLIn(GetFloorIds_FromROOMs_Arr())
        End Function

        Public Shared Function GetFloorIds_FromWINDOWs_Arr() As String()
            Return Keys(XMLDoc.CurrentXMLDoc, WindowLayer, 14, False)
        End Function

        Public Shared Function GetLiegIds_FromROOMs_Arr() As String()
            Return Keys(XMLDoc.CurrentXMLDoc, RoomLayer, 6, False)
        End Function

        Public Shared Function GetLiegIds_FromWINDOWs_Arr() As String()
            Return Keys(XMLDoc.CurrentXMLDoc, WindowLayer, 6, False)
        End Function

        Public Shared Function GetObjIds_FromROOMs_Arr() As String()
            Return Keys(XMLDoc.CurrentXMLDoc, RoomLayer, 10, False)
        End Function

        Public Shared Function GetRKVIds_FromCurrentSel_SQLIn(ByVal Layer As String) As String
            Return SQLIn(Keys(XMLDoc.CurrentXMLDoc, Layer, 0, True))
        End Function
    End Class

End Namespace
