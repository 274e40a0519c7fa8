Imports System.Linq
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Base of the tests: each starts with an empty registry in which the licence is accepted the way
''' the dialog does it, and with mdMain's options as they were loaded. Modal dialogs are answered
''' from a timer that ticks inside their loop.
''' </summary>
Public MustInherit Class ChronoTest
    Implements IDisposable

    Private Shared ReadOnly Options() As FieldInfo = GetType(frmChrono).Assembly.GetType("DN_Chrono.mdMain").GetFields(BindingFlags.Public Or BindingFlags.Static)
    Private Shared Loaded() As Object
    Private Shared ReadOnly Answering As New List(Of System.Windows.Forms.Timer)

    Protected Sub New()
        Try
            DeleteSetting("DNchrono")
        Catch
        End Try
        If Loaded Is Nothing Then Loaded = Options.Select(Function(o) o.GetValue(Nothing)).ToArray()
        For N As Integer = 0 To Options.Length - 1
            Options(N).SetValue(Nothing, Loaded(N))
        Next
        mdMain.EulaAgree(True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answering.ForEach(Sub(T) T.Dispose())
        Answering.Clear()
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            F.Dispose()
        Next
    End Sub

    ''' <summary>A started main window, once Timer3 has enabled Start.</summary>
    Protected Shared Function NewChrono() As frmChrono
        Dim F As New frmChrono
        F.Show()
        Assert.True(PumpUntil(Function() F.Button1.Enabled))
        Return F
    End Function

    Protected Shared Sub Pump(ByVal Ms As Integer)
        PumpUntil(Function() False, Ms)
    End Sub

    Protected Shared Function PumpUntil(ByVal Done As Func(Of Boolean), Optional ByVal Ms As Integer = 5000) As Boolean
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If Done() Then Return True
            Thread.Sleep(5)
        Loop While Clock.ElapsedMilliseconds < Ms
        Return False
    End Function

    ''' <summary>Hands each of the next dialogs that open over the main window, in turn, to one of the answers.</summary>
    Protected Shared Sub Answer(ByVal ParamArray Answers() As Action(Of Form))
        Dim Seen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim Pending As New Queue(Of Action(Of Form))(Answers)
        Dim Ticker As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Ticker.Tick, Sub()
                                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
                                    If Dialog Is Nothing OrElse Seen.Contains(Dialog) OrElse Not Dialog.Visible OrElse TypeOf Dialog Is frmChrono Then Return
                                    Seen.Add(Dialog)
                                    If Pending.Count = 1 Then Ticker.Stop()
                                    ' Posted, so that a dialog the answer opens finds this timer free; an
                                    ' answer that fails closes its dialog, and the test's asserts tell.
                                    Dim Act As Action(Of Form) = Pending.Dequeue()
                                    Dialog.BeginInvoke(Sub()
                                                           Try
                                                               Act(Dialog)
                                                           Catch
                                                               Dialog.Close()
                                                           End Try
                                                       End Sub)
                                End Sub
        Answering.Add(Ticker)
        Ticker.Start()
    End Sub

    ''' <summary>An answer that types a text into the dialog's first text box, then clicks a button.</summary>
    Protected Shared Function Reply(ByVal Button As String, Optional ByVal Text As String = Nothing) As Action(Of Form)
        Return Sub(Dialog)
                   If Text IsNot Nothing Then Find(Of TextBox)(Dialog).First().Text = Text
                   Click(Dialog, Button)
               End Sub
    End Function

    Protected Shared Sub Click(ByVal Parent As Control, ByVal Text As String)
        Find(Of Button)(Parent).First(Function(B) B.Text = Text).PerformClick()
    End Sub

    Protected Shared Function Find(Of T As Control)(ByVal Parent As Control) As IEnumerable(Of T)
        Dim All As IEnumerable(Of Control) = Parent.Controls.Cast(Of Control)()
        Return All.OfType(Of T)().Concat(All.SelectMany(Function(C) Find(Of T)(C)))
    End Function

    ''' <summary>Raises an event the way a user's action does, through the object's own On... method.</summary>
    Protected Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    ''' <summary>Milliseconds shown by a hh:mm:ss.mmm display.</summary>
    Protected Shared Function Shown(ByVal Display As String) As Double
        Return TimeSpan.Parse(Display).TotalMilliseconds
    End Function
End Class
