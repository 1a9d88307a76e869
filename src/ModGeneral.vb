Imports MySqlConnector
''' <summary>
''' Shared database settings, the query function and the month names used by UC_Pagos.
''' </summary>
Public Module ModGeneral
    Public SERVER_NAME As String = ""
    Public SERVER_USR As String = ""
    Public SERVER_PASS As String = ""
    Public DATA_BASE As String = ""

    Private ReadOnly Meses() As String = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}

    ''' <summary>
    ''' Runs the query on the configured MariaDB server and returns its rows in a table named "Tabla".
    ''' </summary>
    Public Function ExecuteQueryDS(ByVal query As String) As DataSet
        Dim cadena As New MySqlConnectionStringBuilder()
        cadena.Server = SERVER_NAME
        cadena.UserID = SERVER_USR
        cadena.Password = SERVER_PASS
        cadena.Database = DATA_BASE
        Dim DS As New DataSet
        Using conexion As New MySqlConnection(cadena.ConnectionString)
            Using adaptador As New MySqlDataAdapter(query, conexion)
                adaptador.Fill(DS, "Tabla")
            End Using
        End Using
        Return DS
    End Function

    ''' <summary>
    ''' The month's name for 1 to 12, and "" for any other index.
    ''' </summary>
    Public Function GetMonthByIndex(ByVal index As Integer) As String
        If index < 1 OrElse index > 12 Then Return ""
        Return Meses(index - 1)
    End Function
End Module
