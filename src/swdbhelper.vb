Imports System.Data.SqlClient

Namespace Global.Melralin.Solutions.swdbhelper
    Public Class dbHelper
        ''' <summary>Runs the command with its parameters on the connection given, opening it when it is closed.</summary>
        Public Shared Function ExecuteReader(ByVal connection As SqlConnection, ByVal commandType As CommandType,
                                             ByVal commandText As String, ByVal commandParameters As SqlParameter()) As SqlDataReader
            If connection.State = ConnectionState.Closed Then connection.Open()
            Dim command As New SqlCommand(commandText, connection) With {.CommandType = commandType}
            command.Parameters.AddRange(commandParameters)
            Return command.ExecuteReader()
        End Function
    End Class
End Namespace

Namespace Global.melralin.solutions.globals
    Public Module swglobals
        ''' <summary>The program-wide connection; the calling program sets it.</summary>
        Public gDBConnection1 As SqlConnection

        Public Function sNullToEmpty(ByVal value As Object) As String
            If IsDBNull(value) Then Return ""
            Return value
        End Function

        Public Function bigintNullToEmpty(ByVal value As Object) As Long
            If IsDBNull(value) Then Return 0
            Return value
        End Function
    End Module
End Namespace
