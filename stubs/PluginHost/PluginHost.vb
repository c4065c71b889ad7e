' Stand-in for the host program that loads this plug-in; the host itself is not part of the project.
' It does the host's part and no more: it loads the plug-in assembly named on the command line,
' creates the class that implements IPlugin and carries PluginInfoAttribute, and shows its view
' docked in a window titled with the plug-in's title.
Imports System.Reflection
Imports PluginShared

Public Class PluginHost
    Implements IPluginServiceProvider

    ''' <summary>Creates the plug-in class of the assembly, initialized and given this host.</summary>
    Public Shared Function LadePlugin(ByVal Pfad As String) As IPlugin
        For Each Typ As Type In Assembly.LoadFrom(Pfad).GetTypes()
            If GetType(IPlugin).IsAssignableFrom(Typ) AndAlso Typ.IsDefined(GetType(PluginInfoAttribute), False) Then
                Dim Plugin As IPlugin = CType(Activator.CreateInstance(Typ), IPlugin)
                Plugin.Initialize()
                Plugin.SetService(New PluginHost)
                Return Plugin
            End If
        Next
        Throw New ArgumentException("Kein Plug-in in " & Pfad)
    End Function

    ''' <summary>The window that shows the plug-in's view.</summary>
    Public Shared Function Fenster(ByVal Plugin As IPlugin) As Form
        Dim Hauptfenster As New Form With {.Text = Plugin.GetTitle(), .Width = 1000, .Height = 760}
        Dim View As Control = Plugin.GetView()
        View.Dock = DockStyle.Fill
        Hauptfenster.Controls.Add(View)
        Return Hauptfenster
    End Function

    <STAThread>
    Public Shared Sub Main(ByVal args() As String)
        Application.Run(Fenster(LadePlugin(args(0))))
    End Sub
End Class
