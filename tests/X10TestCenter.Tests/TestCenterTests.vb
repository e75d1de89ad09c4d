' Drives clsTestCenter as the host does, with a test-side host and output plug-ins whose IDs
' differ from their rows in the list.

Public Class FakeOutput
    Implements X10Interfaces.IOutput

    ''' <summary>
    ''' PluginID that the fake output reports to the plug-in; it is also its key in the host's
    ''' OutputPluginCollection, so two fakes must not share an ID.
    ''' </summary>
    Public ID As Integer
    Public Name As String
    Public Actions As String()
    ''' <summary>
    ''' Value CatchAddinfo returns; setting it to False makes this output refuse the action, and
    ''' J4_RefusedActionRunsNothingAndKeepsTheLastAction then expects the host to run nothing.
    ''' </summary>
    Public Answer As Boolean = True
    ''' <summary>
    ''' Every action handed to CatchAddinfo, in call order, so a test can tell which output the
    ''' plug-in asked, refused requests included.
    ''' </summary>
    Public Caught As New List(Of X10Interfaces.StrucAction)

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
        ' Recording comes before the answer so that refused actions are counted as well.
        Caught.Add(xAction)
        Return Answer
    End Function
End Class

''' <summary>
''' Test-side host: it hands out itself as the advanced controller, so the IPluginControlling side
''' of this same object is what GetAdvancedController yields.
''' </summary>
Public Class FakeHost
    Implements X10Interfaces.IHost, X10Interfaces.IPluginControlling

    Public Outputs As New X10Interfaces.OutputPluginCollection
    Public Executed As New List(Of X10Interfaces.StrucAction)
    ''' <summary>
    ''' Counts reads of the output list; tests compare it with the number of windows built, since
    ''' reusing an open window must not read the list again.
    ''' </summary>
    Public ListCalls As Integer

    Public Function GetAdvancedController() As Object Implements X10Interfaces.IHost.GetAdvancedController
        Return Me
    End Function

    Public Function GetOutputPluginList() As X10Interfaces.OutputPluginCollection Implements X10Interfaces.IPluginControlling.GetOutputPluginList
        ListCalls += 1
        Return Outputs
    End Function

    Public Sub ExecuteSingleAction(ByVal xAction As X10Interfaces.StrucAction) Implements X10Interfaces.IHost.ExecuteSingleAction
        ' Keeps actions in order; Assert.Equal compares the structures field by field, so a wrong
        ' PluginID or ActionID fails the test.
        Executed.Add(xAction)
    End Sub
End Class

''' <summary>
''' xUnit builds a new instance for each Fact, so the constructor and Dispose bracket every test
''' with a fresh host, fresh outputs and a freshly loaded plug-in.
''' </summary>
Public Class TestCenterTests
    Implements IDisposable

    ' Row 1 holds ID 0, so a lookup by row instead of by ID would reach the wrong plug-in.
    Private ReadOnly Lampe As New FakeOutput With {.ID = 1, .Name = "Lampe", .Actions = {"An", "Aus"}}
    Private ReadOnly Rollo As New FakeOutput With {.ID = 0, .Name = "Rollo", .Actions = {"Hoch", "Runter", "Stop"}}
    Private ReadOnly Host As New FakeHost
    Private ReadOnly Plugin As New X10TestCenter.clsTestCenter

    Public Sub New()
        ' Adding order fixes the rows: Lampe is row 0 with ID 1, Rollo is row 1 with ID 0.
        Host.Outputs.Add(Lampe)
        Host.Outputs.Add(Rollo)
        Plugin.LoadPlugin(Host)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Unloading closes any window the test left open, so Window in the next test cannot find
        ' two forms.
        Plugin.UnloadPlugin()
    End Sub

    ''' <summary>
    ''' Gives Nothing when no test-center window is open, which tests use to prove it closed;
    ''' SingleOrDefault throws if two are open.
    ''' </summary>
    Private Shared Function Window() As X10TestCenter.frmTestCenter
        Return Application.OpenForms.OfType(Of X10TestCenter.frmTestCenter)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' Searches nested containers too; Single throws when the name is missing or repeated, and
    ''' Window must return an open form first.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal xName As String) As T
        Return CType(Window().Controls.Find(xName, True).Single(), T)
    End Function

    Private Shared Function Items(ByVal xName As String) As String()
        Return Find(Of ListBox)(xName).Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' The plug-in row is set first because choosing a plug-in refills the action list, which would
    ''' drop an action row set before it.
    ''' </summary>
    Private Shared Sub Choose(ByVal xPluginRow As Integer, ByVal xActionRow As Integer)
        Find(Of ListBox)("lstOutputPlugins").SelectedIndex = xPluginRow
        Find(Of ListBox)("lstActions").SelectedIndex = xActionRow
    End Sub

    Private Shared Sub Press(ByVal xName As String)
        Find(Of Button)(xName).PerformClick()
    End Sub

    <Fact>
    Public Sub J1_LoadReportsThePlugin()
        Assert.Equal(19, Plugin.PluginID)
        Assert.Equal("TestCenter", Plugin.PluginName)
        Assert.Equal(X10Interfaces.EnumPluginType.MiscPlugins, Plugin.PluginType)
        Assert.True(Plugin.HasOptionWindow)
    End Sub

    <Fact>
    Public Sub J2_ShowOptionsListsOutputPluginsAndTheFirstOnesActions()
        Plugin.ShowOptions()
        Dim xFirst As Form = Window()
        Assert.True(xFirst.Visible)
        Assert.Equal({"Lampe", "Rollo"}, Items("lstOutputPlugins"))
        Assert.Equal(0, Find(Of ListBox)("lstOutputPlugins").SelectedIndex)
        Assert.Equal({"An", "Aus"}, Items("lstActions"))

        ' The second call must bring back the same form without building it again, hence one list
        ' read.
        Plugin.ShowOptions()
        Assert.Same(xFirst, Window())
        Assert.Equal(1, Host.ListCalls)
    End Sub

    <Fact>
    Public Sub J3_ChoosingAPluginListsItsActions()
        Plugin.ShowOptions()
        Find(Of ListBox)("lstOutputPlugins").SelectedIndex = 1
        Assert.Equal({"Hoch", "Runter", "Stop"}, Items("lstActions"))
    End Sub

    <Fact>
    Public Sub J4_J5_TestingRunsTheChosenActionOfThePluginWithThatIDAndRepeatsIt()
        Plugin.ShowOptions()
        ' Repeating before any test has run must do nothing; Executed ends with one entry only.
        Press("cmdErneutTesten")
        ' Row 1 is Rollo (ID 0) and action row 1 is "Runter", so the expected action is PluginID
        ' 0, ActionID 1, and Lampe, whose ID equals the row, stays untouched.
        Choose(1, 1)
        Press("cmdTesten")
        Dim xExpected As New X10Interfaces.StrucAction With {.PluginID = 0, .ActionID = 1}
        Assert.Equal({xExpected}, Rollo.Caught)
        Assert.Empty(Lampe.Caught)
        Assert.Equal({xExpected}, Host.Executed)

        Press("cmdErneutTesten")
        Assert.Equal({xExpected, xExpected}, Host.Executed)
    End Sub

    <Fact>
    Public Sub J4_DoubleClickOnAnActionTestsIt()
        Plugin.ShowOptions()
        Choose(0, 1)
        Dim xList As ListBox = Find(Of ListBox)("lstActions")
        ' OnDoubleClick is protected, so reflection raises DoubleClick without a real mouse; row 0
        ' is Lampe, whose ID is 1.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(xList, {EventArgs.Empty})
        Assert.Equal({New X10Interfaces.StrucAction With {.PluginID = 1, .ActionID = 1}}, Host.Executed)
    End Sub

    <Fact>
    Public Sub J4_RefusedActionRunsNothingAndKeepsTheLastAction()
        Plugin.ShowOptions()
        Choose(0, 0)
        Press("cmdTesten")
        ' Rollo now refuses the next request, so the lamp action chosen before stays the one that
        ' repeat runs.
        Rollo.Answer = False
        Choose(1, 2)
        Press("cmdTesten")
        Assert.Single(Rollo.Caught)
        Assert.Single(Host.Executed)

        Press("cmdErneutTesten")
        Dim xFirst As New X10Interfaces.StrucAction With {.PluginID = 1, .ActionID = 0}
        Assert.Equal({xFirst, xFirst}, Host.Executed)
    End Sub

    <Fact>
    Public Sub J4_NothingHappensWithoutASelectedActionOrPlugin()
        Plugin.ShowOptions()
        ' Only the plug-in row is preselected, so with no action row Testen must not reach any
        ' output.
        Press("cmdTesten")
        Assert.Empty(Lampe.Caught)
        ' Closing forces the next ShowOptions to build a new window that reads the list cleared
        ' below.
        Press("cmdBeenden")

        Host.Outputs.Clear()
        Plugin.ShowOptions()
        Assert.Empty(Items("lstOutputPlugins"))
        Press("cmdTesten")
        Assert.Empty(Host.Executed)
    End Sub

    <Fact>
    Public Sub J6_BeendenClosesAndTheNextShowOptionsBuildsANewWindow()
        Plugin.ShowOptions()
        Dim xFirst As Form = Window()
        Press("cmdBeenden")
        Assert.Null(Window())

        Plugin.ShowOptions()
        Assert.NotSame(xFirst, Window())
        ' One list read per window built: the first window and the new one.
        Assert.Equal(2, Host.ListCalls)
    End Sub

    <Fact>
    Public Sub J7_UnloadClosesTheOpenWindow()
        Plugin.ShowOptions()
        ' Dispose calls UnloadPlugin again afterwards, so a second unload with no window open must
        ' also pass.
        Plugin.UnloadPlugin()
        Assert.Null(Window())
    End Sub
End Class
