' A stand-in for Microsoft's DAO, the COM library of the Jet/Access engine, which can't be had
' here: only the members that the program calls. It hands on to SQLite, so the file that
' OpenDatabase names is a SQLite database, and '\' is taken as a path separator as Jet does.
Namespace DAO
    Public Class DBEngine
        Public Function OpenDatabase(ByVal Name As String) As Database
            Dim cn As New SqliteConnection("Data Source=" & Name.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
            cn.Open()
            Return New Database With {.Connection = cn}
        End Function
    End Class

    Public Class Database
        Friend Connection As SqliteConnection

        Public Function OpenRecordset(ByVal Name As String) As Recordset
            Return New Recordset(New SqliteCommand(Name, Connection).ExecuteReader())
        End Function
    End Class

    Public Class Recordset
        Private ReadOnly Reader As SqliteDataReader
        Public ReadOnly Fields As Fields
        Public EOF As Boolean

        Friend Sub New(ByVal Reader As SqliteDataReader)
            Me.Reader = Reader
            Fields = New Fields With {.Reader = Reader}
            MoveNext()
        End Sub

        Public Sub MoveNext()
            EOF = Not Reader.Read()
        End Sub

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

    Public Class Fields
        Friend Reader As SqliteDataReader

        Default Public ReadOnly Property Item(ByVal Name As String) As Field
            Get
                Return New Field With {.Value = Reader(Name)}
            End Get
        End Property
    End Class

    Public Class Field
        Public Value As Object
    End Class
End Namespace
