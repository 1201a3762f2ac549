''' <summary>
''' Texts of TelnetSession and SqlRunner: the prefixes of their error messages and the pieces of
''' the INSERT into t_InCidents that TelnetSession.SaveSession puts around each quoted value.
''' </summary>
Public NotInheritable Class Loc
    Public Const NextValue As String = "', '"

    Public Shared Function GetDbEx() As String
        Return "Ошибка базы данных: "
    End Function

    Public Shared Function GetReadStr() As String
        Return "Ошибка чтения ответа коммутатора: "
    End Function

    Public Shared Function GetCmdChangeEx() As String
        Return "Ошибка записи данных интерфейсов: "
    End Function

    Public Shared Function GetConSwOutEx() As String
        Return "Ошибка сохранения сеанса коммутатора: "
    End Function

    Public Shared Function GetInsertCmd() As String
        Return "INSERT INTO t_InCidents (fk_int_AutoID_Switches, str_Prompt, str_Conversation, str_Version, int_Result, int_Total, int_Ok, int_Failed, int_Ticks) VALUES ('"
    End Function
End Class
