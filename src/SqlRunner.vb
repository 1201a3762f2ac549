Imports System.Data.SQLite
Imports System.IO

Public NotInheritable Class SqlRunner

    Private Shared connection As New SQLiteConnection
    Private st As String
    Private Shared reg As Boolean
    Private db_er As Integer, reader1 As SQLiteDataReader, sr_slq As Boolean
    Private db_fnc As Boolean
    Private db_e_m As String
    Private Shared STG_lData As String

    Public Sub New(ByVal sql As String, ByVal read As Boolean)
        st = sql
        sr_slq = read
    End Sub

    Public Shared Sub OpenDatabase()
        Dim newfile As String = "Data Source=" & AppPaths.ScratchFolder & ";Version=3;New=False;Synchronous=Off;PRAGMA synchronous = Off;PRAGMA journal_mode = Off"
        If Not File.Exists(AppPaths.ScratchFolder) Then
            STG_lData = "Невозможно найти БД!!"
            reg = False
            Exit Sub
        End If
        connection.ConnectionString = newfile
        Try
            connection.Open()
        Catch ex As SQLiteException
            STG_lData = ex.Message
            reg = False
            Exit Sub
        End Try
        reg = True
    End Sub

    Public Sub Execute()
        If reg Then
            ' Sessions save from several threads at once, and the connection serves one at a time.
            SyncLock connection
                Dim cmd As New SQLiteCommand(st, GetConnection())
                If sr_slq Then
                    Try
                        reader1 = cmd.ExecuteReader()
                    Catch ex As SQLiteException
                        db_e_m = ex.Message
                        db_er = CInt(ex.ErrorCode)
                        db_fnc = False
                        Exit Sub
                    End Try
                Else
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As SQLiteException
                        db_e_m = ex.Message
                        db_er = CInt(ex.ErrorCode)
                        db_fnc = False
                        Exit Sub
                    End Try
                End If
            End SyncLock
            db_fnc = True
        Else
            db_e_m = Loc.GetDbEx & STG_lData
            db_er = -1
            db_fnc = False
        End If
    End Sub
    Public Shared Sub CloseDatabase()
        connection.Close()
    End Sub
    Public Function GetReader() As SQLiteDataReader
        Return reader1
    End Function

    Public Function WasSuccessful() As Boolean
        Return db_fnc
    End Function

    Public Function GetErrorMessage() As String
        Return db_e_m
    End Function

    Public Function GetErrorCode() As String
        Return CStr(db_er)
    End Function

    Public Function GetConnection() As SQLiteConnection
        Return connection
    End Function

    Public Function IsConnected() As Boolean
        Return reg
    End Function

    Public Function GetSqlText() As String
        Return st
    End Function

    Public Function ReturnsRows() As Boolean
        Return sr_slq
    End Function
End Class
