' Shows a list of open appointments (status '0') of one chosen kind, Impfung, Schmiedtermin or
' Wurmkur, within a date range. The user can step that range by day, week, month or year and print
' it. Load builds the toolbar panel, fills the kind combo and restores the saved kind and range
' choice from My.Settings. Every change of range or kind, and the refresh button, leads into
' LadeTerminliste, which calls DBconnect for fresh late-bound objects and then queries Termine and
' rebuilds the grid. DateTimePicker_Von and DateTimePicker_Bis are the shared state: the range
' handlers write them, and the query and the print report read them.
Imports System.Windows.Forms
Imports System.Data.SQLite
Imports PluginShared
Imports MySql.Data
Imports ReportPrinting
Imports System.Drawing.Printing
Imports System.Drawing.Color


''' <summary>
''' Plugin metadata attached through PluginInfoAttribute; GetTitle and GetMenuTitle return their own
''' fixed strings, independent of this Name.
''' </summary>
<PluginInfoAttribute(Name:="Terminliste EquusCRM", Description:="Terminliste für Impfung Schmiedtermin Wurmkur", Url:="http://www.plugin-hersteller.example")> _
Public Class Agenda
    Implements IPlugin

    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)
    ''' <summary>
    ''' Fixed form identifier returned unchanged by GetFormID.
    ''' </summary>
    Dim FormID As Integer = 2001
    Dim ID_Kontakt As String = 0 'Wird überschrieben wenn neuer Kontakt eingefügt werden soll.
    Dim ID_Medi As String = 0
    Dim Status As String = 2
    Dim index As Integer
    ''' <summary>
    ''' conn through reader3 are typed Object, so every member call on them is late bound and
    ''' resolved at run time; DBconnect replaces all of them on each call.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim conn3 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim cmd3 As Object
    Dim reader As Object
    Dim reader2 As Object
    Dim reader3 As Object
    ''' <summary>
    ''' Connection string filled by DBconnect; LadeTerminliste assigns it to conn before opening.
    ''' </summary>
    Dim DatenbankString As String
    ''' <summary>
    ''' Public copy of DatenbankString, set once in Load right after the first DBconnect.
    ''' </summary>
    Public Datenbank As String
    Dim DatenbankStatus As String


    ''' <summary>
    ''' Creates a new DBinterface and copies its three connection, command and reader sets and its
    ''' connection string into the fields; it declares no return value and is called only for these
    ''' side effects.
    ''' </summary>
    Function DBconnect()
        Dim DBinstanzConnect As New DBinterface
        conn = DBinstanzConnect.Connection_1
        cmd = DBinstanzConnect.Command_1
        reader = DBinstanzConnect.DataReader_1
        conn2 = DBinstanzConnect.Connection_2
        cmd2 = DBinstanzConnect.Command_2
        reader2 = DBinstanzConnect.DataReader_2
        conn3 = DBinstanzConnect.Connection_3
        cmd3 = DBinstanzConnect.Command_3
        reader3 = DBinstanzConnect.DataReader_3
        DatenbankString = DBinstanzConnect.Datenbankstring()
    End Function

    ''' <summary>
    ''' Order matters: BindCombo_Terminart must run before SelectedIndex is assigned, because an
    ''' index into an empty combo is out of range and LadeTerminliste reads
    ''' ComboBox_Terminart.SelectedValue. Assigning either combo's SelectedIndex fires its
    ''' SelectedIndexChanged handler when the index changes, and both handlers reload, so startup
    ''' can query the database several times before the final LadeTerminliste.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim my_ToolstripContainer As New ToolStripPanel ' Toolstripcontainer wird nicht per Designer, sondern per Code zur UserControl hinzugefügt
        my_ToolstripContainer.Dock = DockStyle.Top
        my_ToolstripContainer.Join(Me.ToolStrip_Terminliste)
        my_ToolstripContainer.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(my_ToolstripContainer)
        ' Needed here so DatenbankString is filled before it is copied into Datenbank.
        DBconnect()

        Me.Datenbank = DatenbankString

        BindCombo_Terminart()

        ' My.Settings.Terminart holds a zero-based combo position, not the Index value: position 0
        ' selects Impfung, whose SelectedValue is "1".
        ComboBox_Terminart.SelectedIndex = My.Settings.Terminart

        ' Kurzwahl positions are 0 day, 1 week, 2 month and 3 year; the handler saves the value
        ' again and sets the pickers before reloading.
        ComboBox_Kurzwahl.SelectedIndex = My.Settings.Datumsbereich_Berittliste

        LadeTerminliste()

    End Sub

    Sub New()


        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


    Private Function BindCombo_Terminart()

        Dim DB_CONTAINER As New DataSet("BindingCombo")
        Dim DB_CONTAINER_TABLE As New DataTable("Bind")

        Dim DB_Column_Index As New DataColumn("Index")
        DB_Column_Index.DataType = GetType(String)

        Dim DB_Column_Bed As New DataColumn("Terminart")
        DB_Column_Bed.DataType = GetType(String)

        DB_CONTAINER_TABLE.Columns.Add(DB_Column_Index)
        DB_CONTAINER_TABLE.Columns.Add(DB_Column_Bed)
        DB_CONTAINER.Tables.Add(DB_CONTAINER_TABLE)

        DB_CONTAINER_TABLE.Rows.Add(1, "Impfung")
        DB_CONTAINER_TABLE.Rows.Add(2, "Schmiedtermin")
        DB_CONTAINER_TABLE.Rows.Add(3, "Wurmkur")

        With ComboBox_Terminart
            .DataSource = DB_CONTAINER.Tables("Bind")
            .DisplayMember = "Terminart"
            .ValueMember = "Index"
        End With
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch: clears all rows, forces six columns with fixed names, widths
    ''' and no sorting, then adds one row per matching open appointment. With sorting off, the rows
    ''' keep the UNIXTime order of the query.
    ''' </summary>
    Public Function LadeTerminliste()
        Call DBconnect()
        DataGridView_Terminliste.Rows.Clear()
        DataGridView_Terminliste.ColumnCount = 6


        With DataGridView_Terminliste
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False

            ' WrapMode True lets the Betreff cell show subject, contacts and horses on separate
            ' lines, as joined with vbNewLine below.
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True

            .Columns(0).Name = "ID_Termine"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Uhrzeit"
            .Columns(3).Name = "Betreff"
            .Columns(4).Name = "Status"
            .Columns(5).Name = "Bemerkungen"

            ' ID_Termine and Status are hidden; ID_Termine carries the key of each row.
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(1).Width = 120
            .Columns(2).Width = 90
            .Columns(3).Width = 350

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        ' j counts added rows; because Rows was cleared above, it equals the index of the row just
        ' added.
        Dim j As Integer
        j = 0
        Dim Info As New TerminInfo
        Dim Pferde, Kontakte As String

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Returns only appointments with Status '0' of the selected kind inside the range,
            ' earliest first.
            cmd.CommandText = ("SELECT * FROM Termine where (UNIXTime >= @Von and UNIXTime <= @Bis)and (Terminart=@Terminart and Status='0') order by UNIXTime asc;")
            cmd.Parameters.Clear()
            ' The lower bound uses Von's full value including its time of day, while the upper
            ' bound appends 23:59:59 to Bis's date text so the whole last day counts. Both go
            ' through GetTimestamp and are passed as strings for comparison with UNIXTime.
            cmd.Parameters.AddWithValue("@Von", CStr(GetTimestamp(DateTimePicker_Von.Value.ToString)))
            cmd.Parameters.AddWithValue("@Bis", CStr(GetTimestamp(DateTimePicker_Bis.Text + " 23:59:59")))
            cmd.Parameters.AddWithValue("@Terminart", ComboBox_Terminart.SelectedValue.ToString)
            reader = cmd.ExecuteReader
            With DataGridView_Terminliste.Rows
                If reader.HasRows Then

                    Do While reader.Read = True
                        Dim TerminID As Integer = reader("ID_Termine")
                        ' TerminInfo is asked once per row for the contacts and horses of that
                        ' appointment, so each appointment costs two extra lookups.
                        Kontakte = Info.Termin_Auflistung_Kontakte_zu_einem_Termin(TerminID)
                        Pferde = Info.Termin_Auflistung_Pferde_zu_einem_Termin(TerminID)
                        ' Uhrzeit shows Zeit and ZeitEnde joined by " - "; Status and Bemerkungen
                        ' receive a single space.
                        .Add(TerminID, reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & vbNewLine & Kontakte & vbNewLine & Pferde, " ", " ")
                        ' Even rows get light grey (245,245,245) and odd rows white, so rows 0, 2
                        ' and 4 are shaded.
                        If j Mod 2 = 0 Then
                            DataGridView_Terminliste.Rows(j).DefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
                        Else
                            DataGridView_Terminliste.Rows(j).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        End If
                        j = j + 1
                    Loop
                End If
                reader.Close()
            End With


        Catch ex As Exception
            ' Any failure, including a missing Terminart selection, only shows the exception
            ' message; rows added before the failure stay in the grid.
            MsgBox(ex.Message)
            reader.Close()
        Finally
            ' Runs on both paths, so each call opens and closes the connection once.
            conn.Close()

        End Try
        ' Leaves no row highlighted after loading.
        Me.DataGridView_Terminliste.ClearSelection()
    End Function

    ''' <summary>
    ''' Reloads only when Bis is not before Von; the check compares full DateTime values, time of
    ''' day included.
    ''' </summary>
    Private Sub Button_Bestand_Akuallisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Bestand_Akuallisieren.Click

        If (DateTimePicker_Bis.Value < DateTimePicker_Von.Value) Then
            MessageBox.Show("Das Anfangsdatum muss kleiner als das Enddatum sein.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            LadeTerminliste()
        End If

    End Sub

    ''' <summary>
    ''' Moves the range one unit back, as chosen in ComboBox_Kurzwahl; any other position, such as
    ''' -1 with nothing selected, changes nothing and does not reload.
    ''' </summary>
    Private Sub Button_zurück_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zurück.Click

        Select Case ComboBox_Kurzwahl.SelectedIndex
            Case 0
                ' Day mode shifts both ends by one day and keeps their times.
                DateTimePicker_Von.Value = DateTimePicker_Von.Value.AddDays(-1)
                DateTimePicker_Bis.Value = DateTimePicker_Bis.Value.AddDays(-1)
                LadeTerminliste()
            Case 1
                Dim currentDate As Date = DateTimePicker_Von.Value
                Dim iDow As Integer = currentDate.DayOfWeek
                ' The week start lies 1 - Wochentagindex(iDow) days from Von: an index of 1 keeps
                ' Von as start, an index of 3 steps back two days. The range is that start plus
                ' six days, moved back by seven.
                Dim currentDoWSIndex = Wochentagindex(iDow)


                Dim WeekStartDate As Date = currentDate.AddDays(1 - currentDoWSIndex) ' set the curentDate and DoW as that, when the Montd is selected you will get the Beginn of the week through pPerty Montag

                Dim WeekEndDate As Date = WeekStartDate.AddDays(6)

                Dim NewWeekStartDate As Date = WeekStartDate.AddDays(-7)

                Dim NewWeekEndDate As Date = WeekEndDate.AddDays(-7)

                DateTimePicker_Von.Value = NewWeekStartDate
                DateTimePicker_Bis.Value = NewWeekEndDate

                LadeTerminliste()
            Case 2
                Dim CurrentDateTime As Date = DateTimePicker_Von.Value
                Dim iDay As Integer = CurrentDateTime.Day

                ' Going to the first of the month before AddMonths avoids clamping: Von on day 17
                ' steps back 16 days to day 1, and from day 1 a month shift never lands on a
                ' shorter month's last day.
                Dim MonthStartDate As Date = CurrentDateTime.AddDays(1 - iDay)
                Dim StartDate As Date = MonthStartDate.AddMonths(-1)

                Dim NextMonthStartDate As Date = StartDate.AddMonths(1)
                ' The next month's first day minus one is always the last day, whatever the
                ' length, e.g. 28 for February in a common year.
                Dim EndeDate As Date = NextMonthStartDate.AddDays(-1)

                DateTimePicker_Von.Value = StartDate
                DateTimePicker_Bis.Value = EndeDate

                LadeTerminliste()
            Case 3
                Dim iDayOfYear As Integer = DateTimePicker_Von.Value.DayOfYear


                ' Von minus (DayOfYear - 1) days is 1 January: with DayOfYear 40 it steps back 39
                ' days.
                Dim YearStartDate As Date = DateTimePicker_Von.Value.AddDays(-1 * iDayOfYear + 1)

                ' NextYearStartDate minus one day is the last day of Von's year. Shifting both ends by
                ' one year keeps a full calendar year.
                Dim NextYearStartDate As Date = YearStartDate.AddYears(1)
                Dim EndeDate As Date = NextYearStartDate.AddDays(-1)

                ' AddYears(-1) keeps 1 January and 31 December unchanged, since neither day is
                ' ever clamped.
                DateTimePicker_Von.Value = YearStartDate.AddYears(-1)
                DateTimePicker_Bis.Value = EndeDate.AddYears(-1)

                LadeTerminliste()
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of Button_zurück_Click going forward. Week, month and year modes first snap Von to
    ''' the start of its unit, so a partial range becomes the following full unit.
    ''' </summary>
    Private Sub Button_vor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_vor.Click

        Select Case ComboBox_Kurzwahl.SelectedIndex
            Case 0
                DateTimePicker_Von.Value = DateTimePicker_Von.Value.AddDays(1)
                DateTimePicker_Bis.Value = DateTimePicker_Bis.Value.AddDays(1)
                LadeTerminliste()
            Case 1

                Dim currentDate As Date = DateTimePicker_Von.Value
                Dim iDow As Integer = currentDate.DayOfWeek
                Dim currentDoWSIndex = Wochentagindex(iDow)

                Dim WeekStartDate As Date = currentDate.AddDays(1 - currentDoWSIndex) ' set the curentDate and DoW as that, when the Montd is selected you will get the Beginn of the week through pPerty Montag

                Dim WeekEndDate As Date = WeekStartDate.AddDays(6)

                Dim NewWeekStartDate As Date = WeekStartDate.AddDays(7)

                Dim NewWeekEndDate As Date = WeekEndDate.AddDays(7)

                DateTimePicker_Von.Value = NewWeekStartDate
                DateTimePicker_Bis.Value = NewWeekEndDate

                LadeTerminliste()
            Case 2
                Dim CurrentDateTime As Date = DateTimePicker_Von.Value
                Dim iDay As Integer = CurrentDateTime.Day

                Dim MonthStartDate As Date = CurrentDateTime.AddDays(1 - iDay)
                ' From day 1, AddMonths(1) always lands on the first of the following month.
                Dim StartDate As Date = MonthStartDate.AddMonths(1)

                Dim NextMonthStartDate As Date = StartDate.AddMonths(1)
                Dim EndeDate As Date = NextMonthStartDate.AddDays(-1)

                DateTimePicker_Von.Value = StartDate
                DateTimePicker_Bis.Value = EndeDate

                LadeTerminliste()
            Case 3
                Dim iDayOfYear As Integer = DateTimePicker_Von.Value.DayOfYear


                Dim YearStartDate As Date = DateTimePicker_Von.Value.AddDays(-1 * iDayOfYear + 1)

                Dim NextYearStartDate As Date = YearStartDate.AddYears(1)
                Dim EndeDate As Date = NextYearStartDate.AddDays(-1)

                DateTimePicker_Von.Value = YearStartDate.AddYears(1)
                DateTimePicker_Bis.Value = EndeDate.AddYears(1)

                LadeTerminliste()
        End Select
    End Sub

    ''' <summary>
    ''' Persists the chosen unit in My.Settings first, then sets the pickers to the day, week, month
    ''' or year containing today and reloads. Unlike the step buttons, it anchors on Date.Today, not
    ''' on Von.
    ''' </summary>
    Private Sub ComboBox_Kurzwahl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Kurzwahl.SelectedIndexChanged

        My.Settings.Datumsbereich_Berittliste = ComboBox_Kurzwahl.SelectedIndex
        My.Settings.Save()
        My.Settings.Reload()

        Select Case ComboBox_Kurzwahl.SelectedIndex
            Case 0
                ' Both pickers get today at midnight, so the lower bound starts at the beginning
                ' of the day.
                DateTimePicker_Von.Value = Date.Today
                DateTimePicker_Bis.Value = Date.Today
                LadeTerminliste()
            Case 1
                Dim currentDate As Date = Date.Today
                Dim iDow As Integer = currentDate.DayOfWeek
                Dim currentDoWSIndex = Wochentagindex(iDow)

                Dim WeekStartDate As Date = currentDate.AddDays(1 - currentDoWSIndex) ' set the curentDate and DoW as that, when the Montd is selected you will get the Beginn of the week through pPerty Montag

                Dim WeekEndDate As Date = WeekStartDate.AddDays(6)

                DateTimePicker_Von.Value = WeekStartDate
                DateTimePicker_Bis.Value = WeekEndDate

                LadeTerminliste()
            Case 2
                Dim CurrentDateTime As Date = Date.Today
                Dim iToDay As Integer = CurrentDateTime.Day

                ' Today minus (Day - 1) days is the first of the current month.
                Dim StartDate As Date = CurrentDateTime.AddDays(-1 * iToDay + 1)

                Dim NextMonthStartDate As Date = StartDate.AddMonths(1)
                Dim EndeDate As Date = NextMonthStartDate.AddDays(-1)

                DateTimePicker_Von.Value = StartDate
                DateTimePicker_Bis.Value = EndeDate

                LadeTerminliste()
            Case 3
                Dim iDayOfYear As Integer = Date.Today.DayOfYear


                Dim YearStartDate As Date = Date.Today.AddDays(-1 * iDayOfYear + 1)

                Dim NextYearStartDate As Date = YearStartDate.AddYears(1)

                DateTimePicker_Von.Value = YearStartDate
                ' The day before next 1 January is 31 December of this year.
                DateTimePicker_Bis.Value = NextYearStartDate.AddDays(-1)

                LadeTerminliste()
        End Select
    End Sub

    ''' <summary>
    ''' Any change of kind reloads; this also fires during Load while the combo is bound and
    ''' preselected.
    ''' </summary>
    Private Sub ComboBox_Terminart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Terminart.SelectedIndexChanged
        Call LadeTerminliste()
    End Sub

    Public Function GetView() As System.Windows.Forms.Control Implements IPlugin.GetView
        Return Me
    End Function

    Public Function GetTitle() As String Implements IPlugin.GetTitle
        Return "Terminliste 1.0.3"
    End Function

    ''' <summary>
    ''' Not among the IPlugin members implemented here; it only returns the menu caption.
    ''' </summary>
    Public Function GetMenuTitle() As String
        Return "Terminliste"
    End Function

    Public Function GetFormID() As Integer Implements IPlugin.GetFormID
        Return FormID
    End Function

    Public Function SetID(ByVal id As Integer) As Integer Implements IPlugin.SetID

    End Function

    Public Function SetStartDatum(ByVal sdate As Date) As Date Implements IPlugin.SetStartDatum

    End Function

    ''' <summary>
    ''' Builds a print preview: a new Drucken_Beritt_Liste report maker is set on
    ''' ReportDocument_Terminliste and given the range and kind rather than the grid's rows. The
    ''' preview control is hosted in a new non-modal form.
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Drucken.Click
        Dim DruckenReportMaker As New Drucken_Beritt_Liste
        Me.ReportDocument_Terminliste.ReportMaker = DruckenReportMaker
        ' Text is the picker's displayed format, so the report maker gets formatted date strings,
        ' not DateTime values.
        DruckenReportMaker.Anfang = Me.DateTimePicker_Von.Text
        DruckenReportMaker.Ende = Me.DateTimePicker_Bis.Text
        DruckenReportMaker.Terminart = Me.ComboBox_Terminart.SelectedValue.ToString


        Dim Vorschau As New Drucken_Vorschau
        ' The print dialog and the preview control both get the same document.
        Vorschau.PrintDialog_Vorschau.Document = Me.ReportDocument_Terminliste
        Vorschau.PrintPreviewControl_Vorschau.Document = Me.ReportDocument_Terminliste
        Dim Vorschaufenster As New Form
        Vorschaufenster.Controls.Add(Vorschau)
        Vorschau.Dock = DockStyle.Fill
        ' Width and Height only apply once the window is restored, since it opens maximized.
        Vorschaufenster.Width = 600
        Vorschaufenster.Height = 450
        Vorschaufenster.WindowState = FormWindowState.Maximized
        Vorschaufenster.Text = "Terminliste"
        Vorschaufenster.Show()
        Vorschaufenster.BringToFront()
    End Sub

    Public Function SetEndDatum(ByVal edate As Date) As Date Implements IPlugin.SetEndDatum

    End Function

    Public Sub Initialize() Implements IPlugin.Initialize

    End Sub

    Public Sub SetService(ByVal service As IPluginServiceProvider) Implements IPlugin.SetService

    End Sub

#Region "Right Handling"
    Public Function SetUserIdentID(ByVal Userid As Integer) As Integer Implements IPlugin.SetUserIdentID

    End Function

    Public Function SetUserRights(ByVal Rights() As Char) As Char() Implements IPlugin.SetUserRights

    End Function

#End Region



End Class
