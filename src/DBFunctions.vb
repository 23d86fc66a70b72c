Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Module DBFunctions
    'The database engine ("MySQL" or "SQLServer") and its connection string, set at the start
    Public dsnCompType As String = "MySQL"
    Public dsnCompStr As String = ""

    Private Function IsMySql(ByVal mType As String) As Boolean
        Return UCase(Trim(mType)) = "MYSQL"
    End Function

    'mParams are the values of @p0, @p1, ... in mQuery
    Private Function NewCommand(ByVal mType As String, ByVal mConnStr As String, ByVal mQuery As String, ByVal ParamArray mParams() As Object) As DbCommand
        Dim cn As DbConnection
        If IsMySql(mType) Then
            cn = New MySqlConnection(mConnStr)
            'the queries are written for SQL Server: its two-argument isnull is MySQL's ifnull
            mQuery = Regex.Replace(mQuery, "\bisnull\(([^(),]+),", "ifnull($1,", RegexOptions.IgnoreCase)
        Else
            cn = New SqlConnection(mConnStr)
        End If
        Dim cmd As DbCommand = cn.CreateCommand()
        cmd.CommandText = mQuery
        For i As Integer = 0 To UBound(mParams)
            Dim prm As DbParameter = cmd.CreateParameter()
            prm.ParameterName = "@p" & i
            prm.Value = mParams(i)
            cmd.Parameters.Add(prm)
        Next
        Return cmd
    End Function

    Private Function FillTable(ByVal dt As DataTable, ByVal mType As String, ByVal mConnStr As String, ByVal mQuery As String, ByVal ParamArray mParams() As Object) As DataTable
        Using cmd As DbCommand = NewCommand(mType, mConnStr, mQuery, mParams), cn As DbConnection = cmd.Connection
            Dim da As DbDataAdapter
            If IsMySql(mType) Then da = New MySqlDataAdapter(cmd) Else da = New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function GetData(ByVal mType As String, ByVal mConnStr As String, ByVal mQuery As String) As DataTable
        Return FillTable(New DataTable, mType, mConnStr, mQuery)
    End Function

    'The rows of a query, numbered from 1 in the column RowId
    Public Function GetDataSeq(ByVal mType As String, ByVal mConnStr As String, ByVal mQuery As String, ByVal ParamArray mParams() As Object) As DataTable
        Dim dt As New DataTable
        Dim col As DataColumn = dt.Columns.Add("RowId", GetType(Integer))
        col.AutoIncrement = True
        col.AutoIncrementSeed = 1
        Return FillTable(dt, mType, mConnStr, mQuery, mParams)
    End Function

    'Runs a statement: "" when it worked, else the error text
    Public Function Exec_SQL(ByVal mType As String, ByVal mConnStr As String, ByVal mQuery As String, ByVal ParamArray mParams() As Object) As String
        Try
            Using cmd As DbCommand = NewCommand(mType, mConnStr, mQuery, mParams), cn As DbConnection = cmd.Connection
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module
