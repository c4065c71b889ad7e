' Stand-in for the host program's plug-in contract (the host itself is not part of this project).
' It holds only the members that the plug-in implements or sets.

''' <summary>What the host program calls on a plug-in that it has loaded.</summary>
Public Interface IPlugin
    Function GetView() As Control
    Function GetTitle() As String
    Function GetFormID() As Integer
    Function SetID(ByVal id As Integer) As Integer
    Function SetStartDatum(ByVal sdate As Date) As Date
    Function SetEndDatum(ByVal edate As Date) As Date
    Sub Initialize()
    Sub SetService(ByVal service As IPluginServiceProvider)
    Function SetUserIdentID(ByVal Userid As Integer) As Integer
    Function SetUserRights(ByVal Rights() As Char) As Char()
End Interface

''' <summary>The host's services, handed to the plug-in through SetService.</summary>
Public Interface IPluginServiceProvider
End Interface

''' <summary>Marks the class that the host creates from a plug-in assembly.</summary>
<AttributeUsage(AttributeTargets.Class)>
Public Class PluginInfoAttribute
    Inherits Attribute
    Public Property Name As String
    Public Property Description As String
    Public Property Url As String
End Class
