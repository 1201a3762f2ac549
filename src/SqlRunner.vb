Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' Each instance carries one SQL statement and the outcome of running it, while the connection and
''' its open state are shared by all instances.
''' </summary>
Public NotInheritable Class SqlRunner

    Private Shared connection As New SQLiteConnection
    Private sqlText As String
    Private Shared isOpen As Boolean
    Private errorCode As Integer, reader As SQLiteDataReader, readsRows As Boolean
    Private succeeded As Boolean
    Private errorMessage As String
    Private Shared openError As String

    Public Sub New(ByVal sql As String, ByVal read As Boolean)
        sqlText = sql
        readsRows = read
    End Sub

    ''' <summary>
    ''' Must run before any Execute; the file is checked first, so a missing database sets openError
    ''' and leaves isOpen False instead of opening.
    ''' </summary>
    Public Shared Sub OpenDatabase()
        Dim connectionString As String = "Data Source=" & AppPaths.DatabaseFile & ";Version=3;New=False;Synchronous=Off;PRAGMA synchronous = Off;PRAGMA journal_mode = Off"
        If Not File.Exists(AppPaths.DatabaseFile) Then
            openError = "Невозможно найти БД!!"
            isOpen = False
            Exit Sub
        End If
        connection.ConnectionString = connectionString
        Try
            connection.Open()
        Catch ex As SQLiteException
            openError = ex.Message
            isOpen = False
            Exit Sub
        End Try
        isOpen = True
    End Sub

    ''' <summary>
    ''' With no open database nothing is run: the message combines Loc.GetDbEx with the stored
    ''' openError and the code is -1.
    ''' </summary>
    Public Sub Execute()
        If isOpen Then
            ' Sessions save from several threads at once, and the connection serves one at a time.
            SyncLock connection
                Dim cmd As New SQLiteCommand(sqlText, GetConnection())
                If readsRows Then
                    Try
                        ' In read mode the reader is kept for GetReader; in non-query mode nothing
                        ' is kept.
                        reader = cmd.ExecuteReader()
                    Catch ex As SQLiteException
                        errorMessage = ex.Message
                        errorCode = ex.ErrorCode
                        succeeded = False
                        ' Exit Sub inside SyncLock still releases the lock, so a failed statement
                        ' does not block other sessions.
                        Exit Sub
                    End Try
                Else
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As SQLiteException
                        errorMessage = ex.Message
                        errorCode = ex.ErrorCode
                        succeeded = False
                        Exit Sub
                    End Try
                End If
            End SyncLock
            succeeded = True
        Else
            errorMessage = Loc.GetDbEx & openError
            errorCode = -1
            succeeded = False
        End If
    End Sub
    Public Shared Sub CloseDatabase()
        connection.Close()
    End Sub
    Public Function GetReader() As SQLiteDataReader
        Return reader
    End Function

    ''' <summary>
    ''' False until Execute completes without an SQLiteException, including before Execute is
    ''' called.
    ''' </summary>
    Public Function WasSuccessful() As Boolean
        Return succeeded
    End Function

    Public Function GetErrorMessage() As String
        Return errorMessage
    End Function

    ''' <summary>
    ''' Returns the code as text; -1 means the database was not open.
    ''' </summary>
    Public Function GetErrorCode() As String
        Return CStr(errorCode)
    End Function

    Public Function GetConnection() As SQLiteConnection
        Return connection
    End Function

    Public Function IsConnected() As Boolean
        Return isOpen
    End Function

    Public Function GetSqlText() As String
        Return sqlText
    End Function

    Public Function ReturnsRows() As Boolean
        Return readsRows
    End Function
End Class
