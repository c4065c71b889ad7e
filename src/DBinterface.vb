Imports System.Data.Common
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

''' <summary>
''' The plug-in's database access: three connection, command and reader sets, each on a connection of
''' its own. SQLite is used unless My.Settings.Datenbanktyp says MySQL (for a MySQL or MariaDB server).
''' The callers set the connection string from Datenbankstring() before they open a connection.
''' </summary>
Public Class DBinterface
    Public Connection_1, Connection_2, Connection_3 As DbConnection
    Public Command_1, Command_2, Command_3 As DbCommand
    ' Filled by the callers with the commands' ExecuteReader.
    Public DataReader_1, DataReader_2, DataReader_3 As DbDataReader

    Sub New()
        Dim Anbieter As DbProviderFactory = SQLiteFactory.Instance
        If String.Equals(My.Settings.Datenbanktyp, "MySQL", StringComparison.OrdinalIgnoreCase) Then
            Anbieter = MySqlClientFactory.Instance
        End If
        Connection_1 = Anbieter.CreateConnection()
        Connection_2 = Anbieter.CreateConnection()
        Connection_3 = Anbieter.CreateConnection()
        Command_1 = Anbieter.CreateCommand()
        Command_2 = Anbieter.CreateCommand()
        Command_3 = Anbieter.CreateCommand()
    End Sub

    Public Function Datenbankstring() As String
        Return My.Settings.Datenbankverbindung
    End Function
End Class
