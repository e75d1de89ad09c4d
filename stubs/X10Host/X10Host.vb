' Stand-in for the X10 host program: it loads the plug-ins named on the command line, hands them
' itself as host and advanced controller, offers two stand-in output plug-ins and executes their
' actions by writing a line to standard output.

Public Class Host
    Implements X10Interfaces.IHost, X10Interfaces.IPluginControlling

    Private ReadOnly Outputs As New X10Interfaces.OutputPluginCollection

    Public Sub New()
        Outputs.Add(New StandInOutput(7, "Lampe", New String() {"An", "Aus"}))
        Outputs.Add(New StandInOutput(3, "Rollo", New String() {"Hoch", "Runter", "Stop"}))
    End Sub

    Public Function GetAdvancedController() As Object Implements X10Interfaces.IHost.GetAdvancedController
        Return Me
    End Function

    Public Function GetOutputPluginList() As X10Interfaces.OutputPluginCollection Implements X10Interfaces.IPluginControlling.GetOutputPluginList
        Return Outputs
    End Function

    Public Sub ExecuteSingleAction(ByVal xAction As X10Interfaces.StrucAction) Implements X10Interfaces.IHost.ExecuteSingleAction
        If Not Outputs.Contains(xAction.PluginID) Then
            Console.WriteLine("No output plug-in has the ID {0}", xAction.PluginID)
            Return
        End If
        Dim xOutput As X10Interfaces.IOutput = Outputs(xAction.PluginID)
        Console.WriteLine("Execute {0} ({1}): {2} ({3})", xOutput.PluginName, xOutput.PluginID,
                          xOutput.GetActionList()(xAction.ActionID), xAction.ActionID)
    End Sub
End Class

''' <summary>
''' Stand-in for an output plug-in: it asks the user whether an action may run.
''' </summary>
Public Class StandInOutput
    Implements X10Interfaces.IOutput

    Private ReadOnly ID As Integer
    Private ReadOnly Name As String
    Private ReadOnly Actions As String()

    Public Sub New(ByVal xID As Integer, ByVal xName As String, ByVal xActions As String())
        ID = xID
        Name = xName
        Actions = xActions
    End Sub

    Public ReadOnly Property PluginID() As Integer Implements X10Interfaces.IOutput.PluginID
        Get
            Return ID
        End Get
    End Property

    Public ReadOnly Property PluginName() As String Implements X10Interfaces.IOutput.PluginName
        Get
            Return Name
        End Get
    End Property

    Public Function GetActionList() As String() Implements X10Interfaces.IOutput.GetActionList
        Return Actions
    End Function

    Public Function CatchAddinfo(ByRef xAction As X10Interfaces.StrucAction, ByVal xShow As Boolean) As Boolean Implements X10Interfaces.IOutput.CatchAddinfo
        Return MessageBox.Show(Name & ": " & Actions(xAction.ActionID) & "?", Name, MessageBoxButtons.OKCancel) = DialogResult.OK
    End Function
End Class

Public Module Program
    Public Sub Main(ByVal args As String())
        Dim xHost As X10Interfaces.IHost = New Host
        Dim xPlugins As New List(Of X10Interfaces.IPlugin)
        For Each xFile As String In args
            For Each xType As Type In Reflection.Assembly.LoadFrom(xFile).GetExportedTypes()
                If xType.IsClass AndAlso Not xType.IsAbstract AndAlso GetType(X10Interfaces.IPlugin).IsAssignableFrom(xType) Then
                    Dim xPlugin As X10Interfaces.IPlugin = CType(Activator.CreateInstance(xType), X10Interfaces.IPlugin)
                    xPlugin.LoadPlugin(xHost)
                    xPlugins.Add(xPlugin)
                End If
            Next
        Next

        Dim xForm As New Form With {.Text = "X10 Host", .AutoSize = True}
        Dim xButtons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoSize = True}
        For Each xPlugin As X10Interfaces.IPlugin In xPlugins
            If xPlugin.HasOptionWindow Then
                Dim xButton As New Button With {.Text = xPlugin.PluginName, .AutoSize = True}
                AddHandler xButton.Click, Sub() xPlugin.ShowOptions()
                xButtons.Controls.Add(xButton)
            End If
        Next
        xForm.Controls.Add(xButtons)
        AddHandler xForm.FormClosed, Sub() xPlugins.ForEach(Sub(p) p.UnloadPlugin())
        Application.Run(xForm)
    End Sub
End Module
