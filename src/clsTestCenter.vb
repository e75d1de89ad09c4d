''' <summary>
''' Registers the TestCenter as a host plugin and manages at most one test window for it. The host
''' must call LoadPlugin before ShowOptions, because the window is built from the stored host.
''' ShowOptions reuses an open window, and the window's Closed callback clears the reference so the
''' next call builds a fresh one.
''' </summary>
Public Class clsTestCenter
    Implements X10Interfaces.IPlugin

    Private MyHost As X10Interfaces.IHost
    Private MyFrm As frmTestCenter

    Public ReadOnly Property HasOptionWindow() As Boolean Implements X10Interfaces.IPlugin.HasOptionWindow
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property PluginID() As Integer Implements X10Interfaces.IPlugin.PluginID
        Get
            Return 19
        End Get
    End Property

    Public ReadOnly Property PluginName() As String Implements X10Interfaces.IPlugin.PluginName
        Get
            Return "TestCenter"
        End Get
    End Property

    Public ReadOnly Property PluginType() As X10Interfaces.EnumPluginType Implements X10Interfaces.IPlugin.PluginType
        Get
            Return X10Interfaces.EnumPluginType.MiscPlugins
        End Get
    End Property

    Public Sub LoadPlugin(ByRef mHost As X10Interfaces.IHost) Implements X10Interfaces.IPlugin.LoadPlugin
        MyHost = mHost
    End Sub

    Public Sub ShowOptions() Implements X10Interfaces.IPlugin.ShowOptions
        ' An open window is brought up again rather than duplicated.
        If MyFrm Is Nothing Then
            MyFrm = New frmTestCenter(MyHost, Me)    'Create a new TestCenter window
        End If
        MyFrm.Show()
    End Sub

    Public Sub Closed() 'Recall from frmTestCenter, if the TestCenter is closed by the user
        ' Without this reset, ShowOptions would try to show a disposed form.
        MyFrm = Nothing
    End Sub

    Public Sub UnloadPlugin() Implements X10Interfaces.IPlugin.UnloadPlugin
        If MyFrm IsNot Nothing Then
            ' Closing raises the form's FormClosed handler, which calls Closed and clears MyFrm.
            MyFrm.Close()
        End If
        MyHost = Nothing
    End Sub

End Class
