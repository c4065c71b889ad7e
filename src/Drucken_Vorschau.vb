''' <summary>
''' The print window's content: the preview of the document and a button that prints it on the
''' printer chosen in the print dialog.
''' </summary>
Public Class Drucken_Vorschau

    Private Sub ToolStripButton_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Drucken.Click
        If PrintDialog_Vorschau.ShowDialog() = DialogResult.OK Then
            ' Under Mono the preview leaves its own print controller on the document, which would
            ' only make preview pages again.
            PrintDialog_Vorschau.Document.PrintController = New System.Drawing.Printing.StandardPrintController
            PrintDialog_Vorschau.Document.Print()
        End If
    End Sub
End Class
