Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts zoomlens through its own Sub Main on a thread of its own, and runs test code on that
''' thread, where My.Forms holds the program's forms.
''' </summary>
Friend Module Program
    Private Ui As Thread

    Public ReadOnly Property Forms As Global.zoomlens.My.MyProject.MyForms
        Get
            Return Global.zoomlens.My.MyProject.Forms
        End Get
    End Property

    Public Sub Start()
        If Ui IsNot Nothing AndAlso Ui.IsAlive Then Return
        ' A capture still running when the process ends would fail in its finalizers.
        If Ui Is Nothing Then AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(sender, e) [Stop]()
        ' The program's saved settings go to a folder of the tests' own, not the user's.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(IO.Path.GetTempPath(), "zoomlens.Tests"))
        Ui = New Thread(Sub() Global.zoomlens.My.MyApplication.Main(New String() {}))
        Ui.SetApartmentState(ApartmentState.STA)
        Ui.IsBackground = True
        Ui.Start()
        ' Until the window's handle is made, Invoke would run the work on the calling thread.
        Eventually(Function() Application.OpenForms("Magnet") IsNot Nothing AndAlso Application.OpenForms("Magnet").InvokeRequired)
    End Sub

    ''' <summary>Closes the settings window as a user does, which ends the program.</summary>
    Public Sub [Stop]()
        Run(Sub() Forms.Magnet.Close())
        Assert.True(Ui.Join(10000))
    End Sub

    Public Function Run(Of T)(work As Func(Of T)) As T
        Return Application.OpenForms("Magnet").Invoke(work)
    End Function

    Public Sub Run(work As Action)
        Application.OpenForms("Magnet").Invoke(work)
    End Sub

    ''' <summary>Calls a member that the program or Windows Forms keeps to itself, such as TrackBar.OnScroll.</summary>
    Public Sub CallPrivate(target As Object, name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Moves a slider as a user does: TrackBar raises Scroll only from its own OnScroll.</summary>
    Public Sub Slide(slider As TrackBar, value As Integer)
        slider.Value = value
        CallPrivate(slider, "OnScroll", EventArgs.Empty)
    End Sub

    ''' <summary>Waits while the program's message loop and timers run, until the condition holds.</summary>
    Public Sub Eventually(condition As Func(Of Boolean))
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do Until condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Thread.Sleep(50)
        Loop
    End Sub
End Module
