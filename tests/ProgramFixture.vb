''' <summary>
''' Starts the program once for all tests: its forms live on one thread with a message loop, as
''' they do when the program runs, and each test hands its steps to that thread through Run.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Private ReadOnly invoker As Control

    Public Sub New()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim ui As New Threading.Thread(Sub()
                                           Dim control As New Control
                                           control.CreateControl()
                                           invokerHolder = control
                                           ready.Set()
                                           Application.Run()
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        invoker = invokerHolder
        Run(Sub()
                ' The program reads its data below its own folder; here that is the tests' folder.
                path = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
                ' What the first start would ask, and the rules and language a check begins with.
                App.Settings.qusestionfirsttime = False
                App.Settings.questionlong = False
                App.Settings.msgboxshow = False
                App.Settings.always = True
                App.Settings.show = False
                App.Settings.lang = 1
                App.Forms.Form1.Show()
            End Sub)
        WaitFor(Function() App.Forms.m_SplashScreen3 Is Nothing OrElse App.Forms.m_SplashScreen3.IsDisposed)
    End Sub

    Private Shared invokerHolder As Control

    ''' <summary>
    ''' Runs the steps on the program's thread and hands back their exception, if any.
    ''' </summary>
    Public Sub Run(ByVal steps As Action)
        invoker.Invoke(steps)
    End Sub

    Public Function [Get](Of T)(ByVal value As Func(Of T)) As T
        Return CType(invoker.Invoke(value), T)
    End Function

    ''' <summary>
    ''' Lets the program's message loop run until the condition holds (timers and posted calls).
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not [Get](condition)
            If Date.Now > deadline Then Throw New TimeoutException()
            Threading.Thread.Sleep(200)
        End While
    End Sub

    Public ReadOnly Property Form1 As Form1
        Get
            Return [Get](Function() App.Forms.Form1)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
