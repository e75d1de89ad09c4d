' Stand-in for the X10 host program's interface assembly, which the host hands its plug-ins.
' It holds only what X10TestCenter uses.

Public Enum EnumPluginType
    MiscPlugins
End Enum

Public Structure StrucAction
    Public PluginID As Integer
    Public ActionID As Integer
End Structure

Public Interface IPlugin
    ReadOnly Property HasOptionWindow() As Boolean
    ReadOnly Property PluginID() As Integer
    ReadOnly Property PluginName() As String
    ReadOnly Property PluginType() As EnumPluginType
    Sub LoadPlugin(ByRef mHost As IHost)
    Sub ShowOptions()
    Sub UnloadPlugin()
End Interface

Public Interface IHost
    Function GetAdvancedController() As Object
    Sub ExecuteSingleAction(ByVal xAction As StrucAction)
End Interface

Public Interface IPluginControlling
    Function GetOutputPluginList() As OutputPluginCollection
End Interface

Public Interface IOutput
    ReadOnly Property PluginID() As Integer
    ReadOnly Property PluginName() As String
    Function GetActionList() As String()
    Function CatchAddinfo(ByRef xAction As StrucAction, ByVal xShow As Boolean) As Boolean
End Interface

''' <summary>
''' The output plug-ins, keyed by their PluginID: Item(id) finds one by its ID, not by its position.
''' </summary>
Public Class OutputPluginCollection
    Inherits System.Collections.ObjectModel.KeyedCollection(Of Integer, IOutput)

    Protected Overrides Function GetKeyForItem(ByVal item As IOutput) As Integer
        Return item.PluginID
    End Function
End Class
