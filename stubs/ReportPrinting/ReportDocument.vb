' Stand-in for the third-party reporting library that the plug-in prints with; no package registry
' serves it. It holds only what the plug-in uses: a PrintDocument that asks its report maker for the
' report and lays out page header, body and page footer page by page, and a section that prints text.
Imports System.Drawing.Printing

''' <summary>Sets up the sections of a ReportDocument each time that it starts printing.</summary>
Public Interface IReportMaker
    Sub MakeDocument(ByVal reportDocument As ReportDocument)
End Interface

''' <summary>
''' A PrintDocument made of a page header and a page footer, printed on every page, and a body that
''' goes on over as many pages as it needs.
''' </summary>
Public Class ReportDocument
    Inherits PrintDocument

    Public Property ReportMaker As IReportMaker
    Public Property Body As SectionText
    Public Property PageHeader As SectionText
    Public Property PageFooter As SectionText

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        If ReportMaker IsNot Nothing Then ReportMaker.MakeDocument(Me)
        If Body IsNot Nothing Then Body.NaechsteZeile = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        ' Mono's printer graphics on Unix take a display unit (1/100 inch) for a point (1/72 inch).
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintController.IsPreview Then
            e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        End If
        Dim Rest As RectangleF = e.MarginBounds
        Dim Abstand As Single = 10
        If PageHeader IsNot Nothing Then
            Dim Hoehe As Single = PageHeader.Hoehe(e.Graphics, Rest.Width)
            PageHeader.Print(e.Graphics, New RectangleF(Rest.X, Rest.Y, Rest.Width, Hoehe), True)
            Rest.Y += Hoehe + Abstand
            Rest.Height -= Hoehe + Abstand
        End If
        If PageFooter IsNot Nothing Then
            Dim Hoehe As Single = PageFooter.Hoehe(e.Graphics, Rest.Width)
            PageFooter.Print(e.Graphics, New RectangleF(Rest.X, Rest.Bottom - Hoehe, Rest.Width, Hoehe), True)
            Rest.Height -= Hoehe + Abstand
        End If
        e.HasMorePages = Body IsNot Nothing AndAlso Body.Print(e.Graphics, Rest, False)
    End Sub
End Class

''' <summary>Text printed line by line; what does not fit on a page is printed on the next.</summary>
Public Class SectionText
    Public Property Text As String
    Public Property Font As Font
    ' The first line that is not printed yet.
    Friend NaechsteZeile As Integer

    Public Sub New(ByVal Text As String, ByVal Font As Font)
        Me.Text = Text
        Me.Font = Font
    End Sub

    Private Function Zeilen() As String()
        Return Text.Replace(vbCrLf, vbLf).TrimEnd(CChar(vbLf)).Split(CChar(vbLf))
    End Function

    Friend Function Hoehe(ByVal g As Graphics, ByVal Breite As Single) As Single
        Dim Summe As Single = 0
        For Each Zeile As String In Zeilen()
            Summe += g.MeasureString(Zeile & " ", Font, CInt(Breite)).Height
        Next
        Return Summe
    End Function

    ''' <summary>
    ''' Prints the lines from NaechsteZeile on, as many as fit into bounds (at least one), or all of
    ''' them from the first when vonVorn is set. Returns True while lines are left for another page.
    ''' </summary>
    Friend Function Print(ByVal g As Graphics, ByVal bounds As RectangleF, ByVal vonVorn As Boolean) As Boolean
        If vonVorn Then NaechsteZeile = 0
        Dim Liste() As String = Zeilen()
        ' Without NoClip, Mono's printer graphics (whose clip is empty) drop text laid out in a rectangle.
        Dim Format As New StringFormat(StringFormatFlags.NoClip)
        Dim y As Single = bounds.Top
        Do While NaechsteZeile < Liste.Length
            Dim Hoehe As Single = g.MeasureString(Liste(NaechsteZeile) & " ", Font, CInt(bounds.Width)).Height
            If y + Hoehe > bounds.Bottom + 0.5 AndAlso y > bounds.Top Then Return True
            g.DrawString(Liste(NaechsteZeile), Font, Brushes.Black, New RectangleF(bounds.Left, y, bounds.Width, Hoehe), Format)
            y += Hoehe
            NaechsteZeile += 1
        Loop
        Return False
    End Function
End Class
