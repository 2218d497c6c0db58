Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Module DBFunctions

    '//Connection type and string, set by Para2Var from <CTYPE> and <CSTR>......
    Public dsnCompType As String
    Public dsnCompStr As String

    ''' <summary>
    ''' MYSQL goes through MySqlClient, OLEDB through OleDb, any other type through SqlClient.
    ''' </summary>
    Private Function GetFactory(ByVal mConnType As String) As DbProviderFactory
        Select Case UCase(Trim(mConnType))
            Case "MYSQL"
                Return MySqlClientFactory.Instance
            Case "OLEDB"
                Return OleDbFactory.Instance
            Case Else
                Return SqlClientFactory.Instance
        End Select
    End Function

    Private Function GetCommand(ByVal mConnType As String, ByVal mConnStr As String, ByVal mQuery As String) As DbCommand
        Dim mConn As DbConnection = GetFactory(mConnType).CreateConnection()
        mConn.ConnectionString = mConnStr
        GetCommand = mConn.CreateCommand()
        GetCommand.CommandText = mQuery
    End Function

    ''' <summary>
    ''' Returns the rows of the query. On an error the table comes back empty and the message
    ''' is kept in sErrMsg.
    ''' </summary>
    Public Function GetData(ByVal mConnType As String, ByVal mConnStr As String, ByVal mQuery As String) As DataTable
        Dim dtData As New DataTable
        Try
            Using mCmd As DbCommand = GetCommand(mConnType, mConnStr, mQuery), mConn As DbConnection = mCmd.Connection,
                  mAdapter As DbDataAdapter = GetFactory(mConnType).CreateDataAdapter()
                mAdapter.SelectCommand = mCmd
                mAdapter.Fill(dtData)
            End Using
        Catch ex As Exception
            sErrMsg = ex.Message
            dtData = New DataTable
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' As GetData, with a first column rowid numbering the rows from 1.
    ''' </summary>
    Public Function GetDataSeq(ByVal mConnType As String, ByVal mConnStr As String, ByVal mQuery As String) As DataTable
        Dim dtData As DataTable = GetData(mConnType, mConnStr, mQuery)
        dtData.Columns.Add("rowid", GetType(Integer)).SetOrdinal(0)
        For ii As Integer = 0 To dtData.Rows.Count - 1
            dtData.Rows(ii)("rowid") = ii + 1
        Next
        Return dtData
    End Function

    ''' <summary>
    ''' The first column of the first row, or Nothing when the query gives no row or fails.
    ''' </summary>
    Public Function GetItem(ByVal mConnType As String, ByVal mConnStr As String, ByVal mQuery As String) As Object
        Dim dtData As DataTable = GetData(mConnType, mConnStr, mQuery)
        If dtData.Rows.Count <= 0 Then Return Nothing
        Return dtData.Rows(0)(0)
    End Function

    ''' <summary>
    ''' Runs the statements; returns "" on success, else the error's message.
    ''' </summary>
    Public Function Exec_SQL(ByVal mConnType As String, ByVal mConnStr As String, ByVal mQuery As String) As String
        Try
            Using mCmd As DbCommand = GetCommand(mConnType, mConnStr, mQuery), mConn As DbConnection = mCmd.Connection
                mConn.Open()
                mCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function

End Module
