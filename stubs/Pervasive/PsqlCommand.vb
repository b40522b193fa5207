' Stand-in for the Pervasive client (Pervasive.Data.SqlClient), which is not served: the command
' runs on the SQLite connection of its PsqlConnection; "?" markers take the parameters in order.
Namespace Pervasive.Data.SqlClient

    Public Class PsqlCommand
        Implements IDisposable

        Private ReadOnly Inner As New SQLiteCommand
        Public Property Connection As PsqlConnection
        Public ReadOnly Property Parameters As New PsqlParameterCollection(Inner.Parameters)

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public Function ExecuteScalar() As Object
            Inner.Connection = Connection.Inner
            Return Inner.ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            Inner.Connection = Connection.Inner
            Return Inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class PsqlParameterCollection
        Private ReadOnly Inner As SQLiteParameterCollection

        Friend Sub New(inner As SQLiteParameterCollection)
            Me.Inner = inner
        End Sub

        Public Sub Clear()
            Inner.Clear()
        End Sub

        ''' <summary>
        ''' Returns a SQLiteParameter where the real client returns a PsqlParameter, and this
        ''' collection offers only Clear and AddWithValue, not DbParameterCollection's other
        ''' members.
        ''' </summary>
        Public Function AddWithValue(parameterName As String, value As Object) As SQLiteParameter
            Return Inner.AddWithValue(parameterName, value)
        End Function
    End Class

End Namespace
