''' <summary>
''' Starts the program once for all tests: its forms live on one thread with a message loop, as
''' they do when the program runs, and each test hands its steps to that thread through Run.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Private Shared invoker As Control

    Public Sub New()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim ui As New Threading.Thread(Sub()
                                           invoker = New Control
                                           invoker.CreateControl()
                                           ready.Set()
                                           Application.Run()
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        Run(Sub()
                ' The program reads its data below its own folder; here that is the tests' folder.
                path = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
                ' What the first start would ask, and the settings a check begins with.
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

    ''' <summary>
    ''' Runs the steps on the program's thread; their exception comes back to the test.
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

    ''' <summary>
    ''' Starts a new text with the toolbar's New, puts the text into the upper box, checks it with
    ''' the toolbar's whole-text button and returns the lower box.
    ''' </summary>
    Public Function Check(ByVal text As String) As String
        Return [Get](Function()
                         Dim f = App.Forms.Form1
                         f.NewToolStripButton.PerformClick()
                         f.RichTextBox1.Text = text
                         f.ToolStripButton3.PerformClick()
                         Return f.RichTextBox2.Text
                     End Function)
    End Function

    ''' <summary>
    ''' Sets the eleven spacing and quote rules through their menu items: the numbered ones off,
    ''' the others on.
    ''' </summary>
    Public Sub SetRules(ByVal ParamArray off As Integer())
        Run(Sub()
                Dim items = RuleItems()
                For number = 1 To items.Length
                    If items(number - 1).Checked = off.Contains(number) Then items(number - 1).PerformClick()
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next modal dialogs the program opens (message boxes, input boxes, file
    ''' dialogs) one by one: types the text, if one is given, into the box and clicks the button.
    ''' </summary>
    Public Sub Answer(ByVal button As String, ParamArray texts As String())
        Run(Sub()
                Dim pending As New Queue(Of String)(If(texts.Length = 0, {Nothing}, texts))
                Dim timer As New Windows.Forms.Timer With {.Interval = 200}
                AddHandler timer.Tick, Sub()
                                           For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(form) form.Modal).ToList
                                               Dim clicked = AllControls(dialog).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = button)
                                               If clicked Is Nothing Then Continue For
                                               Dim text = pending.Dequeue
                                               If text IsNot Nothing Then AllControls(dialog).OfType(Of TextBox).First.Text = text
                                               If pending.Count = 0 Then timer.Stop()
                                               clicked.PerformClick()
                                               Exit For
                                           Next
                                       End Sub
                timer.Start()
            End Sub)
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(child) {child}.Concat(AllControls(child)))
    End Function

    Public Shared Function RuleItems() As ToolStripMenuItem()
        Dim f = App.Forms.Form1
        Return {f.WordWordToolStripMenuItem1, f.WordWordToolStripMenuItem2, f.WordwordToolStripMenuItem3, f.WordWordToolStripMenuItem4, f.WordWordToolStripMenuItem5, f.WordWordToolStripMenuItem6, f.WordWordToolStripMenuItem7, f.WordWordToolStripMenuItem8, f.WordWordToolStripMenuItem9, f.Addmissingquotemarks10, f.AddMissingCommaBeforeTheQuotes11}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
