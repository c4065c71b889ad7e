Imports ReportPrinting

''' <summary>
''' Builds the printed Terminliste: the appointments that the list shows for the same range and
''' Terminart (open ones only, both days inclusive), each with its contacts and horses, and the range
''' in the page header.
''' </summary>
Public Class Drucken_Beritt_Liste
    Implements IReportMaker

    ' The pickers' short date text and the Terminart index ("1" to "3"), as the list uses them.
    Public Anfang As String
    Public Ende As String
    Public Terminart As String

    Public Sub MakeDocument(ByVal reportDocument As ReportDocument) Implements IReportMaker.MakeDocument
        Dim Schrift As New Font("Microsoft Sans Serif", 10)
        Dim Liste As New System.Text.StringBuilder
        Dim Info As New TerminInfo
        Dim DB As New DBinterface
        Dim conn As Object = DB.Connection_1
        Dim cmd As Object = DB.Command_1
        Try
            conn.ConnectionString = DB.Datenbankstring()
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = ("SELECT * FROM Termine where (UNIXTime >= @Von and UNIXTime <= @Bis)and (Terminart=@Terminart and Status='0') order by UNIXTime asc;")
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(Anfang)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(Ende + " 23:59:59")))
            cmd.Parameters.AddWithValue("@Terminart", Terminart)
            Dim reader As Object = cmd.ExecuteReader
            Do While reader.Read = True
                Dim TerminID As Integer = reader("ID_Termine")
                Liste.AppendLine(reader("Datum") & "   " & reader("Zeit") & " - " & reader("ZeitEnde") & "   " & reader("Betreff"))
                Liste.AppendLine("      " & Info.Termin_Auflistung_Kontakte_zu_einem_Termin(TerminID))
                Liste.AppendLine("      " & Info.Termin_Auflistung_Pferde_zu_einem_Termin(TerminID))
                Liste.AppendLine()
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        reportDocument.PageHeader = New SectionText("Terminliste " & Anfang & " bis " & Ende, New Font(Schrift, FontStyle.Bold))
        reportDocument.Body = New SectionText(Liste.ToString, Schrift)
        reportDocument.PageFooter = New SectionText("Gedruckt am " & Date.Now.ToString("g"), Schrift)
    End Sub
End Class
