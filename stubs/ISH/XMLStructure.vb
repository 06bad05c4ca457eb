' Stand-in for the host's data source, project, plan document and element API (ISH.XMLStructure
' and friends). The host's SQL Server is replaced by PostgreSQL through Npgsql.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace ISH.XMLStructure

    ''' <summary>The host's data source: one Npgsql connection.</summary>
    Public Class ISHDataSource
        ''' <summary>
        ''' Imitates the host's data and plan API over one PostgreSQL connection through Npgsql.
        ''' RunQuery and ExcecuteNonQuery open the connection only when it is closed and close it
        ''' again afterwards, so a caller that opened it keeps it open. The public RunQuery rewrites
        ''' Convert(varchar, X) to CAST(X AS varchar) before running it. XMLProject keeps named data
        ''' sources, and GetDataSource gives Nothing for an unknown name. XMLDoc loads a plan file
        ''' and turns each /Plan/Element into an ISHGBase with its RKVId, GewerkID and Layer
        ''' attributes.
        ''' </summary>
        Private ReadOnly m_Connection As NpgsqlConnection

        Public Sub New(ByVal ConnectionString As String)
            m_Connection = New NpgsqlConnection(ConnectionString)
        End Sub

        Public ReadOnly Property Connection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Public Sub OpenConnection()
            If m_Connection.State = ConnectionState.Closed Then m_Connection.Open()
        End Sub

        Public Sub CloseConnection()
            If m_Connection.State <> ConnectionState.Closed Then m_Connection.Close()
        End Sub

        ''' <summary>Runs a query; SQL Server's Convert(varchar,X) becomes CAST(X AS varchar).</summary>
        Public Function RunQuery(ByVal Sql As String) As DataTable
            Return RunQuery(Regex.Replace(Sql, "Convert\s*\(\s*varchar\s*,\s*([^)]+)\)", "CAST($1 AS varchar)", RegexOptions.IgnoreCase), New DbParameter() {})
        End Function

        ''' <summary>The stand-in's own parameterised queries.</summary>
        Friend Function RunQuery(ByVal Sql As String, ByVal ParamArray Parameters() As DbParameter) As DataTable
            Dim wasClosed As Boolean = m_Connection.State = ConnectionState.Closed
            OpenConnection()
            Try
                Dim table As New DataTable()
                Using adapter As New NpgsqlDataAdapter(Sql, m_Connection)
                    adapter.SelectCommand.Parameters.AddRange(Parameters)
                    adapter.Fill(table)
                End Using
                Return table
            Finally
                If wasClosed Then CloseConnection()
            End Try
        End Function

        ''' <summary>Strings go untyped, so PostgreSQL converts them as SQL Server would.</summary>
        Public Function GetNewParameter(ByVal Name As String, ByVal Value As Object) As DbParameter
            Dim p As New NpgsqlParameter(Name, If(Value, DBNull.Value))
            If TypeOf Value Is String Then p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Unknown
            Return p
        End Function

        Public Sub ExcecuteNonQuery(ByVal Sql As String, ByVal Parameters() As DbParameter)
            Dim wasClosed As Boolean = m_Connection.State = ConnectionState.Closed
            OpenConnection()
            Try
                Using cmd As DbCommand = m_Connection.CreateCommand()
                    cmd.CommandText = Sql
                    If Parameters IsNot Nothing Then cmd.Parameters.AddRange(Parameters)
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                If wasClosed Then CloseConnection()
            End Try
        End Sub
    End Class

    ''' <summary>The host's open project with the data sources it configured.</summary>
    Public Class XMLProject
        Public Shared Property ActiveProject As XMLProject
        Public ReadOnly Property DataSources As New Dictionary(Of String, ISHDataSource)

        Public Function GetDataSource(ByVal Name As String) As ISHDataSource
            Dim ds As ISHDataSource = Nothing
            DataSources.TryGetValue(Name, ds)
            Return ds
        End Function
    End Class

    Public Interface IElementsDataProvider
        ReadOnly Property Name As String
        ReadOnly Property ProvidedName As String
        ReadOnly Property ProvidedName2 As String
        ReadOnly Property ProvidedName3 As String
        Function PublishAll(ByVal Doc As XMLDocument.XMLDoc) As Integer
        Function PublishData(ByVal Doc As XMLDocument.XMLDoc) As Integer
        Function PublishData(ByVal data As IList) As Integer
        Function QueryData(ByVal Doc As XMLDocument.XMLDoc) As Object
        ReadOnly Property SupportsPublishDataByData As Boolean
        ReadOnly Property SupportsPublishDataByDoc As Boolean
        ReadOnly Property SupportsPublishAll As Boolean
        ReadOnly Property SupportsQuery As Boolean
    End Interface

End Namespace

Namespace ISH.XMLStructure.XMLDocument

    ''' <summary>A plan read from a plan file: &lt;Plan&gt;&lt;Element RKVId="" GewerkID="" Layer=""/&gt;...&lt;/Plan&gt;.</summary>
    Public Class XMLDoc
        Public Shared Property CurrentXMLDoc As XMLDoc
        Public ReadOnly Property XMLPath As String
        Public ReadOnly Property GraphDoc As New GraphDoc

        Public Sub New(ByVal Path As String)
            XMLPath = Path
            Dim doc As New Xml.XmlDocument()
            doc.Load(Path)
            For Each el As Xml.XmlElement In doc.SelectNodes("/Plan/Element")
                GraphDoc.Elements.Add(New ISH2DEngine.ISHGraphObjects.ISHGBase(el.GetAttribute("RKVId"), CInt(el.GetAttribute("GewerkID")), el.GetAttribute("Layer")))
            Next
        End Sub
    End Class

    Public Class GraphDoc
        Public ReadOnly Property Elements As New ISHCollections.ISHHashArrayList
        Public Property SelectedObjects As New ISHCollections.ISHHashArrayList
    End Class

End Namespace

Namespace ISH.ISHCollections
    Public Class ISHHashArrayList
        Inherits ArrayList
    End Class
End Namespace

Namespace ISH.ISH2DEngine.ISHGraphObjects
    ''' <summary>A plan element with its room key, trade and layer.</summary>
    Public Class ISHGBase
        Public Sub New(ByVal RKVId As String, ByVal GewerkID As Integer, ByVal Layer As String)
            Me.RKVId = RKVId
            Me.GewerkID = GewerkID
            Me.Layer = Layer
        End Sub
        Public ReadOnly Property RKVId As String
        Public ReadOnly Property GewerkID As Integer
        Public ReadOnly Property Layer As String
        Public Overrides Function ToString() As String
            Return RKVId
        End Function
    End Class
End Namespace
