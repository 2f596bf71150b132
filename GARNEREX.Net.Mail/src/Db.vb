Namespace Global.TSSFL.Db
    ''' <summary>
    ''' The program's SQLite database. One connection is shared by every caller; calls are
    ''' serialised, since the service's two threads use the same object.
    ''' </summary>
    Public Class TSQLite
        Private _con As SQLiteConnection

        Shared Sub New()
            SQLiteFunction.RegisterFunction(GetType(TOLOWER))
        End Sub

        Public Property DbFile As String = String.Empty
        ''' <summary>Kept for the callers; the provider has no encryption codec, so it is not applied.</summary>
        Public Property DbPwd As String = String.Empty

        Public Sub Connect()
            SyncLock Me
                _con = New SQLiteConnection("Data Source=" & DbFile & ";Default Timeout=30")
                _con.Open()
            End SyncLock
        End Sub

        Public Sub Disconnect()
            SyncLock Me
                If _con IsNot Nothing Then _con.Close() : _con = Nothing
            End SyncLock
        End Sub

        Private Function NewCommand(sql As String, values() As Object) As SQLiteCommand
            Dim cmd As New SQLiteCommand(sql, _con)
            If values IsNot Nothing Then
                For Each v As Object In values
                    cmd.Parameters.Add(New SQLiteParameter With {.Value = If(v, DBNull.Value)})
                Next
            End If
            Return cmd
        End Function

        ''' <summary>The first column of the first row as text; "" when there is no row.</summary>
        Public Function Retrieve1V(sql As String, ParamArray values() As Object) As String
            SyncLock Me
                Using cmd = NewCommand(sql, values)
                    Dim v As Object = cmd.ExecuteScalar()
                    If v Is Nothing OrElse IsDBNull(v) Then Return "" Else Return v.ToString
                End Using
            End SyncLock
        End Function

        Public Function RetrieveSet(sql As String, ParamArray values() As Object) As DataTable
            SyncLock Me
                Dim dt As New DataTable
                Using cmd = NewCommand(sql, values), rd = cmd.ExecuteReader()
                    dt.Load(rd)
                End Using
                Return dt
            End SyncLock
        End Function

        ''' <summary>Runs one or several statements that change the database.</summary>
        Public Function Modify(sql As String, ParamArray values() As Object) As Integer
            SyncLock Me
                Using cmd = NewCommand(sql, values)
                    Return cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        End Function

        Public Function Count(table As String) As Integer
            Return CInt(Retrieve1V("SELECT COUNT(*) FROM " & table))
        End Function

        Public Function Count(table As String, where As String, ParamArray values() As Object) As Integer
            Return CInt(Retrieve1V("SELECT COUNT(*) FROM " & table & " WHERE " & where, values))
        End Function

        Public Function BeginTransaction() As SQLiteTransaction
            SyncLock Me
                Return _con.BeginTransaction()
            End SyncLock
        End Function

        ''' <summary>SQL's TOLOWER(text): lower case as .NET folds it, beyond ASCII.</summary>
        <SQLiteFunction(Name:="TOLOWER", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Private Class TOLOWER
            Inherits SQLiteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return args(0)
                Return args(0).ToString.ToLower
            End Function
        End Class
    End Class
End Namespace
