' Stand-in for NSSLib's cDaConn, the maker's database connection. The program names the Jet OLEDB
' engine, which does not exist here: this opens the file named by the connection string's
' "Data Source=" as an SQLite database through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Enum DataProviderType
    OLEDB
End Enum

Public Class cDaConn
    Inherits cNStepBase

    Private mConnection As SqliteConnection
    Private mFile As String = ""

    Public Sub New(ByVal xType As DataProviderType, ByVal xConnectionString As String, ByVal xTimeout As Integer)
        For Each xPart As String In xConnectionString.Split(";"c)
            If xPart.Trim.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                mFile = xPart.Substring(xPart.IndexOf("="c) + 1).Trim
            End If
        Next
        mConnection = New SqliteConnection("Data Source=" & mFile & ";Version=3;FailIfMissing=True;Default Timeout=" & Math.Max(1, xTimeout \ 1000))
        Try
            mConnection.Open()
        Catch ex As Exception
            mErrMessage = mFile & ": " & ex.Message
        End Try
    End Sub

    Public ReadOnly Property ActiveConnection As DbConnection
        Get
            Return mConnection
        End Get
    End Property

    Public Function FillSelectData(ByVal xSql As String, ByVal xTable As DataTable) As Boolean
        Try
            Using xAdapter As New SqliteDataAdapter(xSql, mConnection)
                xAdapter.Fill(xTable)
            End Using
            Return True
        Catch ex As Exception
            mErrMessage = ex.Message
            Return False
        End Try
    End Function

    Public Function CreateAdapter(ByVal xSql As String) As DbDataAdapter
        Return New cDaAdapter(Me, xSql)
    End Function

    ''' <summary>
    ''' The adapter that CreateAdapter gives: a Fill that can't read the file or its table returns
    ''' 0, and the connection's ErrMessage then names the file and the reason.
    ''' </summary>
    Private Class cDaAdapter
        Inherits DbDataAdapter

        Private mDC As cDaConn

        Public Sub New(ByVal xDC As cDaConn, ByVal xSql As String)
            mDC = xDC
            SelectCommand = New SqliteCommand(xSql, xDC.mConnection)
        End Sub

        Protected Overrides Function Fill(ByVal xTables() As DataTable, ByVal xStart As Integer, ByVal xMax As Integer, ByVal xCommand As IDbCommand, ByVal xBehavior As CommandBehavior) As Integer
            Try
                Return MyBase.Fill(xTables, xStart, xMax, xCommand, xBehavior)
            Catch ex As Exception
                mDC.mErrMessage = mDC.mFile & ": " & ex.Message
                Return 0
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Gives the adapter INSERT, UPDATE and DELETE commands for xSchema's table, built from its
    ''' columns and keyed on its primary key, with every value passed as a parameter.
    ''' </summary>
    Public Sub BuildOledbCommandFromSchema(ByVal xAdapter As DbDataAdapter, ByVal xSchema As DataTable)
        Dim xNames As New List(Of String)
        For Each dc As DataColumn In xSchema.Columns
            xNames.Add(dc.ColumnName)
        Next
        Dim xWhere As New List(Of String)
        For Each dc As DataColumn In xSchema.PrimaryKey
            xWhere.Add("[" & dc.ColumnName & "] = @o_" & dc.ColumnName)
        Next
        Dim xWhereText As String = " WHERE " & String.Join(" AND ", xWhere)

        Dim xInsert As New SqliteCommand("INSERT INTO [" & xSchema.TableName & "] ([" & String.Join("], [", xNames) & "]) VALUES (@" & String.Join(", @", xNames) & ")", mConnection)
        Dim xUpdate As New SqliteCommand("UPDATE [" & xSchema.TableName & "] SET " & String.Join(", ", xNames.ConvertAll(Function(n) "[" & n & "] = @" & n)) & xWhereText, mConnection)
        Dim xDelete As New SqliteCommand("DELETE FROM [" & xSchema.TableName & "]" & xWhereText, mConnection)
        For Each dc As DataColumn In xSchema.Columns
            xInsert.Parameters.Add(New SqliteParameter("@" & dc.ColumnName) With {.SourceColumn = dc.ColumnName})
            xUpdate.Parameters.Add(New SqliteParameter("@" & dc.ColumnName) With {.SourceColumn = dc.ColumnName})
        Next
        For Each dc As DataColumn In xSchema.PrimaryKey
            xUpdate.Parameters.Add(New SqliteParameter("@o_" & dc.ColumnName) With {.SourceColumn = dc.ColumnName, .SourceVersion = DataRowVersion.Original})
            xDelete.Parameters.Add(New SqliteParameter("@o_" & dc.ColumnName) With {.SourceColumn = dc.ColumnName, .SourceVersion = DataRowVersion.Original})
        Next
        xAdapter.InsertCommand = xInsert
        xAdapter.UpdateCommand = xUpdate
        xAdapter.DeleteCommand = xDelete
    End Sub
End Class
