Imports System.Drawing.Printing
Imports System.IO
Imports Plugin_Terminliste
Imports Xunit

''' <summary>
''' The jobs of the plug-in, run on its view as the host stand-in loads and shows it, on a database
''' made from src/Termine.sql. The MySQL test needs the MariaDB server that .ci/run starts.
''' </summary>
Public Class TerminlisteTests

    ' Id, Terminart, Status, start; each lasts an hour. The list of 10.03.2026 to 12.03.2026 and
    ' Terminart 2 shows 1, 7 and 2 in this order: 3 is after the range, 4 before it, 5 is closed
    ' and 6 of Terminart 1.
    Private Shared ReadOnly Termine As Object(,) = {
        {1, 2, "0", New Date(2026, 3, 10, 8, 0, 0)}, {2, 2, "0", New Date(2026, 3, 12, 23, 30, 0)},
        {3, 2, "0", New Date(2026, 3, 13, 0, 0, 0)}, {4, 2, "0", New Date(2026, 3, 9, 23, 59, 0)},
        {5, 2, "1", New Date(2026, 3, 11, 9, 0, 0)}, {6, 1, "0", New Date(2026, 3, 11, 10, 0, 0)},
        {7, 2, "0", New Date(2026, 3, 11, 7, 0, 0)}}

    ' Makes the tables afresh in the database that the settings name and fills them with the
    ' appointments above, plus weitere more of Terminart 2 on 11.03.2026.
    Private Shared Sub Datenbank(ByVal Typ As String, ByVal Verbindung As String, Optional ByVal weitere As Integer = 0)
        ' Sets the two settings in memory only. DBinterface reads them each time it is created, so
        ' every later query of the view goes to this database until the settings change or are
        ' reloaded.
        Plugin_Terminliste.My.Settings("Datenbanktyp") = Typ
        Plugin_Terminliste.My.Settings("Datenbankverbindung") = Verbindung
        Dim DB As New DBinterface
        Dim conn As Object = DB.Connection_1
        Dim cmd As Object = DB.Command_1
        conn.ConnectionString = DB.Datenbankstring()
        conn.Open()
        cmd.Connection = conn
        Dim SQL As New List(Of String)
        ' Drops the five tables first so that each test starts from the schema file alone and no
        ' rows are left over from an earlier test.
        For Each Tabelle In {"Termine", "Kontakte", "Termine_Kontakte", "Pferde", "Termine_Pferde"}
            SQL.Add("DROP TABLE IF EXISTS " & Tabelle)
        Next
        ' Splits the schema file at semicolons and drops the blank pieces, so each statement runs
        ' as a command of its own in the loop below.
        SQL.AddRange(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Termine.sql")).Split({";"c}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) s.Trim <> ""))
        SQL.Add("INSERT INTO Kontakte VALUES (1, 'Anna', 'Huber'), (2, 'Bernd', 'Maier')")
        ' Inserts contact 2 before contact 1. The list still shows "Anna Huber, Bernd Maier"
        ' because TerminInfo's query orders by Nachname and Vorname, not by insert order.
        SQL.Add("INSERT INTO Termine_Kontakte VALUES (1, 2), (1, 1)")
        SQL.Add("INSERT INTO Pferde VALUES (1, 'Blitz')")
        SQL.Add("INSERT INTO Termine_Pferde VALUES (1, 1)")
        For Each Befehl In SQL
            cmd.CommandText = Befehl
            cmd.ExecuteNonQuery()
        Next
        cmd.CommandText = "INSERT INTO Termine VALUES (@ID, @Datum, @Zeit, @ZeitEnde, @Betreff, @Status, @Terminart, @UNIXTime)"
        ' Runs seven times plus weitere. The rows past the table get ids from 8 on and are open
        ' appointments of Terminart 2 at 12:00 on the middle day. With weitere = 1, Termin 8 sorts
        ' between Termin 7 at 07:00 and Termin 2, the last day at 23:30.
        For i As Integer = 0 To Termine.GetLength(0) - 1 + weitere
            Dim ID As Integer = i + 1
            Dim Art As Integer = 2, Status As String = "0", Beginn As Date = New Date(2026, 3, 11, 12, 0, 0)
            If i < Termine.GetLength(0) Then
                Art = Termine(i, 1) : Status = Termine(i, 2) : Beginn = Termine(i, 3)
            End If
            ' The same command is reused for every row, so the previous row's parameters are
            ' cleared; otherwise AddWithValue would add a second parameter of each name.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.Parameters.AddWithValue("@Datum", Beginn.ToString("dd.MM.yyyy"))
            cmd.Parameters.AddWithValue("@Zeit", Beginn.ToString("HH:mm"))
            cmd.Parameters.AddWithValue("@ZeitEnde", Beginn.AddHours(1).ToString("HH:mm"))
            cmd.Parameters.AddWithValue("@Betreff", "Termin " & ID)
            cmd.Parameters.AddWithValue("@Status", Status)
            cmd.Parameters.AddWithValue("@Terminart", Art)
            ' Uses the same formula as GetTimestamp: wall-clock seconds from 1970 with no
            ' time-zone shift. The range comparison therefore lines up. Termin 2 at 23:30 is below
            ' the bound of the last day at 23:59:59, while Termin 4 at 23:59 of the day before is
            ' below the first day's midnight.
            cmd.Parameters.AddWithValue("@UNIXTime", CLng((Beginn - New Date(1970, 1, 1)).TotalSeconds))
            cmd.ExecuteNonQuery()
        Next
        conn.Close()
    End Sub

    ' The view reloads the settings when it saves the range kind, and the database settings go back
    ' to the defaults then: SQLite, Termine.db in the current folder.
    Private Shared Sub SQLiteDatenbank(Optional ByVal weitere As Integer = 0)
        ' The default connection string points to Termine.db in the current folder, so the
        ' temporary folder becomes current. The database written here is then the one that the
        ' view reads again after it reloads the settings.
        Environment.CurrentDirectory = Path.GetTempPath()
        Datenbank("SQLite", "Data Source=Termine.db", weitere)
    End Sub

    ' The plug-in as the host loads and shows it.
    Private Shared Function Ansicht() As Agenda
        ' Loads the plug-in by the path of the assembly that holds Agenda, as PluginHost would
        ' from its command line.
        Dim Plugin = PluginHost.PluginHost.LadePlugin(GetType(Agenda).Assembly.Location)
        PluginHost.PluginHost.Fenster(Plugin).Show()
        ' Processes pending window messages so the shown window and its docked view finish setting
        ' up before the test uses them.
        Application.DoEvents()
        Return Plugin.GetView()
    End Function

    ' Shows the list of the range and Terminart (1 to 3) through the refresh button.
    Private Shared Function Liste(ByVal View As Agenda, ByVal Von As Date, ByVal Bis As Date, ByVal Terminart As Integer) As String()
        ' Sets the Terminart as text, since the combo box's values are the strings "1" to "3".
        View.ComboBox_Terminart.SelectedValue = CStr(Terminart)
        View.DateTimePicker_Von.Value = Von
        View.DateTimePicker_Bis.Value = Bis
        View.Button_Bestand_Akuallisieren.PerformClick()
        Return Betreffe(View)
    End Function

    Private Shared Function Betreffe(ByVal View As Agenda) As String()
        ' Cell 3 holds the Betreff, the contacts and the horses on separate lines. Cutting at the
        ' first carriage return leaves only the Betreff.
        Return View.DataGridView_Terminliste.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value.ToString.Split(CChar(vbCr))(0)).ToArray()
    End Function

    Private Shared Sub AssertBereich(ByVal View As Agenda, ByVal Von As Date, ByVal Bis As Date)
        Assert.Equal(Von, View.DateTimePicker_Von.Value.Date)
        Assert.Equal(Bis, View.DateTimePicker_Bis.Value.Date)
    End Sub

    ' Runs Aktion while a timer hands each modal window that is open to Antwort, which closes it.
    Private Shared Sub MitDialog(ByVal Aktion As Action, ByVal Antwort As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread. It therefore still fires while Aktion
        ' blocks inside a modal dialog's message loop. ToArray copies the open forms first,
        ' because Antwort may close them during the loop.
        Dim Uhr As New Timer With {.Interval = 200}
        AddHandler Uhr.Tick, Sub()
                                 For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
                                     Antwort(Dialog)
                                 Next
                             End Sub
        Uhr.Start()
        Aktion()
        Uhr.Stop()
    End Sub

    <Fact>
    Public Sub Host_findet_Plugin_und_zeigt_seine_Ansicht()
        SQLiteDatenbank()
        Dim Plugin = PluginHost.PluginHost.LadePlugin(GetType(Agenda).Assembly.Location)
        Assert.Equal("Terminliste 1.0.3", Plugin.GetTitle())
        Assert.Equal(2001, Plugin.GetFormID())
        Dim Fenster As Form = PluginHost.PluginHost.Fenster(Plugin)
        Fenster.Show()
        Application.DoEvents()
        ' GetView must return an Agenda. The host's Fenster docks it straight into its window, so
        ' the window is its parent.
        Dim View As Agenda = Assert.IsType(Of Agenda)(Plugin.GetView())
        Assert.Same(Fenster, View.Parent)
        Assert.Equal("Terminliste 1.0.3", Fenster.Text)
        Dim Leiste As ToolStripPanel = Assert.IsType(Of ToolStripPanel)(View.ToolStrip_Terminliste.Parent)
        Assert.Same(View, Leiste.Parent)
        Assert.Equal(Plugin_Terminliste.My.Settings.ToolstripColor, Leiste.BackColor)
    End Sub

    <Fact>
    Public Sub Liste_zeigt_offene_Termine_der_Terminart_im_Bereich_in_Zeitfolge()
        SQLiteDatenbank()
        Dim View = Ansicht()
        ' Shows the rows in UNIXTime order, not by id: Termin 7 at 07:00 on the middle day comes
        ' before Termin 2 on the last day.
        Assert.Equal({"Termin 1", "Termin 7", "Termin 2"}, Liste(View, New Date(2026, 3, 10), New Date(2026, 3, 12), 2))
        Dim Zeile = View.DataGridView_Terminliste.Rows(0)
        Assert.Equal("10.03.2026", Zeile.Cells(1).Value)
        Assert.Equal("08:00 - 09:00", Zeile.Cells(2).Value)
        Assert.Equal("Termin 1" & vbNewLine & "Anna Huber, Bernd Maier" & vbNewLine & "Blitz", Zeile.Cells(3).Value)
        ' The rows alternate in colour: the first is light grey (245) and the second is white.
        Assert.Equal(Color.FromArgb(245, 245, 245), Zeile.DefaultCellStyle.BackColor)
        Assert.Equal(Color.FromArgb(255, 255, 255), View.DataGridView_Terminliste.Rows(1).DefaultCellStyle.BackColor)
    End Sub

    <Fact>
    Public Sub Terminart_waehlen_laedt_die_Liste_neu()
        SQLiteDatenbank()
        Dim View = Ansicht()
        Liste(View, New Date(2026, 3, 10), New Date(2026, 3, 12), 2)
        ' Choosing another Terminart reloads the list without a click on the refresh button. Index
        ' 0 is Terminart 1, whose only appointment is Termin 6.
        View.ComboBox_Terminart.SelectedIndex = 0
        Assert.Equal({"Termin 6"}, Betreffe(View))
    End Sub

    <Fact>
    Public Sub Kurzwahl_setzt_Bereich_ab_heute_und_bleibt_gespeichert()
        SQLiteDatenbank()
        Dim View = Ansicht()
        Dim Heute As Date = Date.Today
        View.ComboBox_Kurzwahl.SelectedIndex = 0
        AssertBereich(View, Heute, Heute)
        View.ComboBox_Kurzwahl.SelectedIndex = 1
        ' (DayOfWeek + 6) Mod 7 counts the days since Monday. Sunday (0) gives 6 and Monday (1)
        ' gives 0, so this yields the Monday of the current week.
        Dim Montag As Date = Heute.AddDays(-((Heute.DayOfWeek + 6) Mod 7))
        AssertBereich(View, Montag, Montag.AddDays(6))
        View.ComboBox_Kurzwahl.SelectedIndex = 3
        AssertBereich(View, New Date(Heute.Year, 1, 1), New Date(Heute.Year, 12, 31))
        View.ComboBox_Kurzwahl.SelectedIndex = 2
        Dim Erster As New Date(Heute.Year, Heute.Month, 1)
        AssertBereich(View, Erster, Erster.AddMonths(1).AddDays(-1))
        ' A newly created view shows index 2 again, so the choice was saved to the settings rather
        ' than kept only in the control.
        Assert.Equal(2, Ansicht().ComboBox_Kurzwahl.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Bereich_vor_und_zurueck_um_Tag_Woche_Monat_Jahr()
        SQLiteDatenbank()
        Dim View = Ansicht()
        View.ComboBox_Kurzwahl.SelectedIndex = 0
        View.DateTimePicker_Von.Value = New Date(2026, 3, 1)
        View.DateTimePicker_Bis.Value = New Date(2026, 3, 1)
        View.Button_vor.PerformClick()
        AssertBereich(View, New Date(2026, 3, 2), New Date(2026, 3, 2))
        View.Button_zurück.PerformClick()
        AssertBereich(View, New Date(2026, 3, 1), New Date(2026, 3, 1))
        ' A Sunday belongs to the week that began the Monday before.
        View.ComboBox_Kurzwahl.SelectedIndex = 1
        ' The start is a Sunday. Forward moves to the whole following week, Monday to Sunday, not
        ' to the week that starts at that Sunday.
        View.DateTimePicker_Von.Value = New Date(2026, 3, 15)
        View.Button_vor.PerformClick()
        AssertBereich(View, New Date(2026, 3, 16), New Date(2026, 3, 22))
        View.Button_zurück.PerformClick()
        View.Button_zurück.PerformClick()
        AssertBereich(View, New Date(2026, 3, 2), New Date(2026, 3, 8))
        View.ComboBox_Kurzwahl.SelectedIndex = 2
        ' Starting from a month's 31st day, forward gives the whole next month of 28 days and does
        ' not overflow into the month after it.
        View.DateTimePicker_Von.Value = New Date(2026, 1, 31)
        View.Button_vor.PerformClick()
        AssertBereich(View, New Date(2026, 2, 1), New Date(2026, 2, 28))
        View.Button_vor.PerformClick()
        AssertBereich(View, New Date(2026, 3, 1), New Date(2026, 3, 31))
        View.Button_zurück.PerformClick()
        AssertBereich(View, New Date(2026, 2, 1), New Date(2026, 2, 28))
        View.ComboBox_Kurzwahl.SelectedIndex = 3
        ' A date in the middle of the year moves to the whole of the following year.
        View.DateTimePicker_Von.Value = New Date(2026, 7, 4)
        View.Button_vor.PerformClick()
        AssertBereich(View, New Date(2027, 1, 1), New Date(2027, 12, 31))
        View.Button_zurück.PerformClick()
        View.Button_zurück.PerformClick()
        AssertBereich(View, New Date(2025, 1, 1), New Date(2025, 12, 31))
    End Sub

    <Fact>
    Public Sub Aktualisieren_nimmt_gewaehlte_Daten_und_weist_Ende_vor_Anfang_ab()
        SQLiteDatenbank()
        Dim View = Ansicht()
        ' Extending the range by one day brings in Termin 3, which starts at midnight of that day.
        Assert.Equal({"Termin 1", "Termin 7", "Termin 2", "Termin 3"}, Liste(View, New Date(2026, 3, 10), New Date(2026, 3, 13), 2))
        Dim Hinweis As String = Nothing
        Dim Zeilen As String() = Nothing
        ' Asks for an end before the start. The view must show a modal box titled "Hinweis" and
        ' leave the previous list as it was. The timer records the box's title and closes it.
        MitDialog(Sub() Zeilen = Liste(View, New Date(2026, 3, 11), New Date(2026, 3, 10), 2), Sub(Dialog)
                                                                                                  Hinweis = Dialog.Text
                                                                                                  Dialog.Close()
                                                                                              End Sub)
        Assert.Equal({"Termin 1", "Termin 7", "Termin 2", "Termin 3"}, Zeilen)
        Assert.Equal("Hinweis", Hinweis)
    End Sub

    <Fact>
    Public Sub Ansicht_Drucken_zeigt_die_Liste_auf_mehreren_Seiten()
        ' Sixty more appointments make the body longer than one page.
        SQLiteDatenbank(60)
        Dim View = Ansicht()
        Liste(View, New Date(2026, 3, 10), New Date(2026, 3, 12), 2)
        View.ToolStripButton_Drucken.PerformClick()
        Application.DoEvents()
        ' Takes the last preview found, which is the one opened by this click.
        Dim Vorschau As Drucken_Vorschau = Application.OpenForms.Cast(Of Form).SelectMany(Function(f) f.Controls.OfType(Of Drucken_Vorschau)).Last()
        Dim Dokument = DirectCast(Vorschau.PrintPreviewControl_Vorschau.Document, ReportPrinting.ReportDocument)
        Assert.Same(Dokument, Vorschau.PrintDialog_Vorschau.Document)
        ' A PreviewPrintController renders pages as images instead of sending them to a printer.
        ' Printing rebuilds the document through MakeDocument, and more than one page proves that
        ' the body carries over.
        Dim Controller As New PreviewPrintController
        Dokument.PrintController = Controller
        Dokument.Print()
        Assert.True(Controller.GetPreviewPageInfo().Length > 1)
        ' The header uses the pickers' short date text.
        Assert.Contains(View.DateTimePicker_Von.Text & " bis " & View.DateTimePicker_Bis.Text, Dokument.PageHeader.Text)
        ' AppendLine ends lines with Environment.NewLine. Removing carriage returns lets the text
        ' be split at line feeds on any platform.
        Dim Text As String = Dokument.Body.Text.Replace(vbCr, "")
        ' Keeps only lines with "Termin " and cuts away the date and time in front, which leaves
        ' the Betreff. The indented contact and horse lines do not contain that word.
        Dim Zeilen = Text.Split(CChar(vbLf)).Where(Function(z) z.Contains("Termin ")).Select(Function(z) z.Substring(z.IndexOf("Termin "))).ToArray()
        Assert.Equal(Betreffe(View), Zeilen)
        ' The seven fixed rows give 3 in range, and the 60 extra rows bring the total to 63.
        Assert.Equal(63, Zeilen.Length)
        Assert.Contains("Termin 1" & vbLf & "      Anna Huber, Bernd Maier" & vbLf & "      Blitz", Text)
        ' The print button prints on the printer that the dialog confirms (the test's timer says OK).
        Dim Vorschau_gedruckt As Boolean = True
        ' Records whether the controller still in place at the end of printing was a preview one.
        ' The print button must have replaced it with a StandardPrintController.
        AddHandler Dokument.EndPrint, Sub(s, e) Vorschau_gedruckt = Dokument.PrintController.IsPreview
        MitDialog(Sub() Vorschau.ToolStripButton_Drucken.PerformClick(), Sub(Dialog) Dialog.DialogResult = DialogResult.OK)
        Assert.False(Vorschau_gedruckt)
    End Sub

    <Fact>
    Public Sub MySQL_Liste_vom_MariaDB_Server()
        ' The view is first loaded against SQLite. Switching the settings afterwards works because
        ' the refresh creates a new DBinterface, which reads the settings again.
        SQLiteDatenbank()
        Dim View = Ansicht()
        ' One appointment more than in SQLite: Termin 8.
        Datenbank("MySQL", "Server=127.0.0.1;Database=terminliste;Uid=terminliste;Pwd=terminliste;SslMode=None", 1)
        Try
            Assert.Equal({"Termin 1", "Termin 7", "Termin 8", "Termin 2"}, Liste(View, New Date(2026, 3, 10), New Date(2026, 3, 12), 2))
            Assert.Equal("Termin 1" & vbNewLine & "Anna Huber, Bernd Maier" & vbNewLine & "Blitz", View.DataGridView_Terminliste.Rows(0).Cells(3).Value)
        Finally
            ' Reload brings back the stored settings, so the MySQL connection set in memory does
            ' not carry over into later tests.
            Plugin_Terminliste.My.Settings.Reload()
        End Try
    End Sub
End Class
