''' <summary>
''' Lets the user pick an output plugin and one of its actions, then runs that action through the
''' host. The plugin list box and OutputPluginIDs are filled together, so a list index maps to the
''' plugin ID at the same position. That ID indexes OutputPlugins and becomes the action's PluginID.
''' The last action that ran is kept so it can be repeated.
''' </summary>
Public Class frmTestCenter

    Private TheHost As X10Interfaces.IHost
    Private MyCls As clsTestCenter
    Private LastAction As X10Interfaces.StrucAction?
    Private OutputPlugins As X10Interfaces.OutputPluginCollection
    Private OutputPluginIDs As New List(Of Integer)

    Sub New(ByVal xHost As X10Interfaces.IHost, ByVal xCls As clsTestCenter)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        TheHost = xHost
        MyCls = xCls

        OutputPlugins = CType(TheHost.GetAdvancedController, X10Interfaces.IPluginControlling).GetOutputPluginList 'Give me a list of all AVAILABLE Outputs
        FillOutputList()
    End Sub

    Private Sub frmTestCenter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyCls.Closed()
    End Sub

    Private Sub lstOutputPlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOutputPlugins.SelectedIndexChanged
        lstActions.Items.Clear()

        ' Actions are listed in GetActionList order, so a list index doubles as the ActionID in
        ' cmdTesten_Click.
        For Each xStr As String In OutputPlugins.Item(OutputPluginIDs(lstOutputPlugins.SelectedIndex)).GetActionList
            lstActions.Items.Add(xStr)
        Next xStr
    End Sub

    Private Sub FillOutputList()
        For Each xOutput As X10Interfaces.IOutput In OutputPlugins
            lstOutputPlugins.Items.Add(xOutput.PluginName)
            OutputPluginIDs.Add(xOutput.PluginID)
        Next

        If lstOutputPlugins.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which fills lstActions; the matching
            ' ID has already been added by then.
            lstOutputPlugins.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdTesten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTesten.Click
        If lstOutputPlugins.SelectedIndex = -1 Then Return
        If lstActions.SelectedIndex = -1 Then Return
        Dim xAction As New X10Interfaces.StrucAction

        xAction.PluginID = OutputPluginIDs(lstOutputPlugins.SelectedIndex)
        ' For example, the third entry in lstActions gives ActionID 2.
        xAction.ActionID = lstActions.SelectedIndex

        ' On False nothing runs and LastAction keeps its previous value.
        If OutputPlugins.Item(xAction.PluginID).CatchAddinfo(xAction, False) Then
            LastAction = xAction
            TheHost.ExecuteSingleAction(xAction)
        End If
    End Sub

    Private Sub cmdBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBeenden.Click
        Me.Close()
    End Sub

    Private Sub cmdErneutTesten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdErneutTesten.Click
        ' Stays Nothing until a test has run.
        If LastAction Is Nothing Then Return
        TheHost.ExecuteSingleAction(LastAction.Value)
    End Sub

    Private Sub lstActions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstActions.DoubleClick
        cmdTesten.PerformClick()
    End Sub
End Class
