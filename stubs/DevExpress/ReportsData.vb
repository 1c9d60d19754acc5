' Stand-in for DevExpress.DataAccess (SqlDataSource with MS SQL connection parameters, custom SQL
' and table queries with parameters). A query's rows are read through System.Data.SqlClient when
' a report that uses the data source makes its document.
Imports System.Data.SqlClient
Imports System.Linq
Imports CP = DevExpress.DataAccess.ConnectionParameters

Namespace DevExpress.DataAccess.ConnectionParameters
    Public Enum MsSqlAuthorizationType
        Windows
        SqlServer
    End Enum

    Public Class MsSqlConnectionParameters
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property AuthorizationType As MsSqlAuthorizationType = MsSqlAuthorizationType.Windows

        Public Sub New()
        End Sub

        Public Sub New(serverName As String, databaseName As String, userName As String, password As String, authorizationType As MsSqlAuthorizationType)
            Me.ServerName = serverName : Me.DatabaseName = databaseName
            Me.UserName = userName : Me.Password = password
            Me.AuthorizationType = authorizationType
        End Sub
    End Class
End Namespace

Namespace DevExpress.DataAccess.Sql
    Public MustInherit Class SqlQuery
        Public Property Name As String = ""
        Public ReadOnly Property Parameters As New List(Of QueryParameter)
        Friend MustOverride Function GetSql() As String
    End Class

    Public Class CustomSqlQuery
        Inherits SqlQuery
        Public Property Sql As String = ""
        Friend Overrides Function GetSql() As String
            Return Sql
        End Function
    End Class

    ''' <summary>Selects the chosen columns (all when none are chosen) of one table or view.</summary>
    Public Class TableQuery
        Inherits SqlQuery
        Public ReadOnly Property Tables As New List(Of TableInfo)
        Friend Overrides Function GetSql() As String
            ' Exactly one table is read here, while a DevExpress TableQuery can join several
            ' tables through its relations.
            If Tables.Count <> 1 Then Throw New NotSupportedException("TableQuery reads exactly one table")
            Dim t = Tables(0)
            Dim cols = If(t.SelectedColumns.Count = 0, "*", String.Join(", ", t.SelectedColumns.Select(Function(c) "[" & c.Name & "]")))
            Return "SELECT " & cols & " FROM [" & t.Name & "]"
        End Function
    End Class

    Public Class TableInfo
        Public Property Name As String = ""
        Public ReadOnly Property SelectedColumns As New List(Of ColumnInfo)
    End Class

    Public Class ColumnInfo
        Public Property Name As String = ""
    End Class

    Public Class QueryParameter
        Public Property Name As String = ""
        Public Property Type As Type
        Public Property Value As Object
        Public Sub New()
        End Sub
        Public Sub New(name As String, type As Type, value As Object)
            Me.Name = name : Me.Type = type : Me.Value = value
        End Sub
    End Class

    ''' <summary>The data source's connection. An assigned ConnectionString is used as it is;
    ''' otherwise it is made from the data source's connection parameters.</summary>
    Public Class SqlDataConnection
        Private ReadOnly _owner As SqlDataSource
        Private _cs As String
        Friend Sub New(owner As SqlDataSource)
            _owner = owner
        End Sub
        Public Property ConnectionString As String
            Get
                If Not String.IsNullOrEmpty(_cs) Then Return _cs
                Dim p = _owner.ConnectionParameters
                If p Is Nothing Then Return ""
                If p.AuthorizationType = CP.MsSqlAuthorizationType.SqlServer Then
                    Return "Data Source=" & p.ServerName & ";Initial Catalog=" & p.DatabaseName & ";Persist Security Info=True;User ID=" & p.UserName & ";Password=" & p.Password
                End If
                Return "Data Source=" & p.ServerName & ";Initial Catalog=" & p.DatabaseName & ";Integrated Security=True"
            End Get
            Set(value As String)
                _cs = value
            End Set
        End Property
    End Class

    Public Class SqlDataSource
        Inherits System.ComponentModel.Component

        Public Property Name As String = ""
        ''' <summary>
        ''' ConnectionName is stored but never read in this stub, so no connection string is looked
        ''' up by it, unlike DevExpress, which resolves a named connection from the application's
        ''' configuration.
        ''' </summary>
        Public Property ConnectionName As String = ""
        Public Property ConnectionParameters As CP.MsSqlConnectionParameters
        Public Property ResultSchemaSerializable As String
        Public ReadOnly Property Queries As New List(Of SqlQuery)
        Public ReadOnly Property Connection As SqlDataConnection

        Public Sub New()
            Connection = New SqlDataConnection(Me)
        End Sub

        Public Sub New(connectionParameters As CP.MsSqlConnectionParameters)
            Me.New()
            Me.ConnectionParameters = connectionParameters
        End Sub

        ''' <summary>Runs the query named member (the first query when member is empty) and
        ''' returns its rows; the query's parameters go in as SqlParameters.</summary>
        Friend Function GetTable(member As String) As DataTable
            Dim q = Queries.FirstOrDefault(Function(x) String.IsNullOrEmpty(member) OrElse String.Equals(x.Name, member, StringComparison.OrdinalIgnoreCase))
            If q Is Nothing Then Throw New InvalidOperationException("The data source has no query named '" & member & "'")
            Dim t As New DataTable(q.Name)
            Using cn As New SqlConnection(Connection.ConnectionString), cmd As New SqlCommand(q.GetSql(), cn)
                For Each p In q.Parameters
                    cmd.Parameters.AddWithValue(If(p.Name.StartsWith("@"), p.Name, "@" & p.Name), If(p.Value, DBNull.Value))
                Next
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(t)
                End Using
            End Using
            Return t
        End Function
    End Class
End Namespace
