' Wraps one SQLite connection and one shared command for the database file given to the
' constructor. Callers may create the file with subCreateDB, must call subOpenDB before any
' execute method, and call subCloseDB when done. Every execute method reuses the same command,
' replacing its SQL text on each call. The SQL text is written to the debug log before it runs,
' results are handed back through ByRef arguments, and errors are rethrown to the caller.
Imports System.Data.SQLite
Imports CommonLog

Public Class SQLiteDBHelper
    Private strConnection As String = String.Empty
    ''' <summary>
    ''' Kept apart from the connection string because CreateFile takes a plain file path.
    ''' </summary>
    Private strPath As String = String.Empty

    ''' <summary>
    ''' Stays Nothing until subOpenDB runs, so execute or close calls made before opening fail with
    ''' a null reference.
    ''' </summary>
    Private sqliteConnection As SQLiteConnection = Nothing
    Private sqliteCommand As SQLiteCommand = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="dbPath">DBパス</param>
    Public Sub New(ByVal dbPath As String)
        strConnection = "Data Source=" & dbPath
        strPath = dbPath
    End Sub

    ''' <summary>
    ''' DBを開く
    ''' </summary>
    Public Sub subOpenDB()
        Try
            sqliteConnection = New SQLiteConnection(strConnection)
            ' The password is set before Open, because the connection applies it when it opens the
            ' file.
            sqliteConnection.SetPassword("YOUR_DB_PASSWORD")
            sqliteConnection.Open()

            sqliteCommand = New SQLiteCommand
            sqliteCommand = sqliteConnection.CreateCommand()
        Catch ex As Exception
            ' If opening fails, the connection is disposed so it is not left half open, and then
            ' the error goes back to the caller.
            If sqliteConnection IsNot Nothing Then
                sqliteConnection.Dispose()
            End If
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' DBを閉じる
    ''' </summary>
    Public Sub subCloseDB()
        Try
            ' The command is disposed before its connection is closed and disposed.
            sqliteCommand.Dispose()
            sqliteConnection.Close()
            sqliteConnection.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 新規DBの作成
    ''' </summary>
    Public Sub subCreateDB()
        Try
            ' Works on the file path alone, so no open connection is needed.
            SQLiteConnection.CreateFile(strPath)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' SQL文の実行(影響行数)
    ''' </summary>
    ''' <param name="strSql">SQL文</param>
    ''' <param name="intRtn">影響行数</param>
    Public Sub subExecuteSql(ByVal strSql As String, ByRef intRtn As Integer)
        Try
            sqliteCommand.CommandText = strSql
            Loggers.Out().Debug(strSql)
            ' Parameters left on the shared command by an earlier reader or table call are not
            ' cleared here.
            intRtn = sqliteCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' データリーダの実行
    ''' </summary>
    ''' <param name="strSql">SQL文</param>
    ''' <param name="parametersSqlite">SQLiteパラメータ配列</param>
    ''' <param name="readerSqlite">SQLite用のDataReader</param>
    Public Sub subExecuteReader(ByVal strSql As String,
                                ByVal parametersSqlite() As SQLiteParameter,
                                ByRef readerSqlite As SQLiteDataReader)
        Try
            sqliteCommand.CommandText = strSql
            Loggers.Out().Debug(strSql)

            ' Clearing stops parameters from the previous call on the shared command from carrying
            ' over. A null array runs the SQL with no parameters.
            sqliteCommand.Parameters.Clear()
            If Not IsNothing(parametersSqlite) Then
                For iCntI As Integer = 0 To parametersSqlite.Count - 1
                    Loggers.Out().Debug(parametersSqlite(iCntI).ParameterName & ":" & Convert.ToString(parametersSqlite(iCntI).Value))
                Next
                sqliteCommand.Parameters.AddRange(parametersSqlite)
            End If

            ' The reader reads through the shared connection, so it must be read before subCloseDB
            ' is called.
            readerSqlite = sqliteCommand.ExecuteReader()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' データテーブルの実行
    ''' </summary>
    ''' <param name="strSql">SQL文</param>
    ''' <param name="datatable">作成データテーブル</param>
    Public Sub subExecuteDataTable(ByVal strSql As String,
                                      ByVal parametersSqlite() As SQLiteParameter,
                                      ByRef datatable As DataTable)
        Try
            sqliteCommand.CommandText = strSql
            Loggers.Out().Debug(strSql)

            sqliteCommand.Parameters.Clear()
            If parametersSqlite IsNot Nothing Then
                For iCntI As Integer = 0 To parametersSqlite.Count - 1
                    Loggers.Out().Debug(parametersSqlite(iCntI).ParameterName & ":" & Convert.ToString(parametersSqlite(iCntI).Value))
                Next
                sqliteCommand.Parameters.AddRange(parametersSqlite)
            End If

            Dim adapter As New SQLiteDataAdapter(sqliteCommand)
            ' A new table replaces whatever the caller passed in. An empty result still gives a
            ' table with its columns but no rows.
            datatable = New DataTable()
            adapter.Fill(datatable)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
