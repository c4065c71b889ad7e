''' <summary>The contacts and horses of one appointment, as text for the list and the report.</summary>
Public Class TerminInfo

    ''' <summary>"Vorname Nachname" of each contact of the appointment, separated by commas.</summary>
    Public Function Termin_Auflistung_Kontakte_zu_einem_Termin(ByVal ID_Termine As Integer) As String
        Dim DB As New DBinterface
        Return Auflistung(DB, DB.Connection_2, DB.Command_2, "SELECT k.Vorname, k.Nachname FROM Kontakte k INNER JOIN Termine_Kontakte tk ON tk.ID_Kontakt = k.ID_Kontakt WHERE tk.ID_Termine = @ID_Termine ORDER BY k.Nachname, k.Vorname;", ID_Termine)
    End Function

    ''' <summary>The name of each horse of the appointment, separated by commas.</summary>
    Public Function Termin_Auflistung_Pferde_zu_einem_Termin(ByVal ID_Termine As Integer) As String
        Dim DB As New DBinterface
        Return Auflistung(DB, DB.Connection_3, DB.Command_3, "SELECT p.Name FROM Pferde p INNER JOIN Termine_Pferde tp ON tp.ID_Pferd = p.ID_Pferd WHERE tp.ID_Termine = @ID_Termine ORDER BY p.Name;", ID_Termine)
    End Function

    ' Runs the query on its own connection, since the caller's reader is still open, and joins each
    ' row's columns with a space and the rows with commas.
    Private Function Auflistung(ByVal DB As DBinterface, ByVal conn As Object, ByVal cmd As Object, ByVal SQL As String, ByVal ID_Termine As Integer) As String
        Dim Namen As New List(Of String)
        conn.ConnectionString = DB.Datenbankstring()
        cmd.Connection = conn
        conn.Open()
        Try
            cmd.CommandText = SQL
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            Dim reader As Object = cmd.ExecuteReader
            Do While reader.Read = True
                Dim Teile As New List(Of String)
                For i As Integer = 0 To reader.FieldCount - 1
                    Teile.Add(reader(i).ToString)
                Next
                Namen.Add(String.Join(" ", Teile))
            Loop
            reader.Close()
        Finally
            conn.Close()
        End Try
        Return String.Join(", ", Namen)
    End Function
End Class
