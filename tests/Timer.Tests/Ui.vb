Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each step of a test on one WinForms thread, as the program does: the My.Forms default
''' instances belong to the thread that made them. A step that opens a modal window is posted, and
''' the test then finds that window among the open forms, reads it and closes it.
''' </summary>
Friend Module Ui
    Private marshal As Control
    Private ReadOnly errors As New List(Of Exception)

    ''' <summary>The program's My.Forms, as seen from its WinForms thread.</summary>
    Friend ReadOnly Property Forms As Timer.My.MyProject.MyForms
        Get
            Return Timer.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property Settings As Timer.My.MySettings
        Get
            Return Timer.My.MySettings.Default
        End Get
    End Property

    Private Sub Start()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                                AddHandler Application.ThreadException, Sub(s, e)
                                                                            SyncLock errors
                                                                                errors.Add(e.Exception)
                                                                            End SyncLock
                                                                        End Sub
                                marshal = New Control()
                                marshal.CreateControl()
                                Dim handle = marshal.Handle
                                ready.Set()
                                Do
                                    Try
                                        Application.Run()
                                        Exit Do
                                    Catch ex As Exception
                                        ' Mono lets an exception in a timer's tick leave the message loop.
                                        SyncLock errors
                                            errors.Add(ex)
                                        End SyncLock
                                    End Try
                                Loop
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Friend Function Run(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Dim pending = marshal.BeginInvoke(f)
        If Not pending.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30)) Then
            Throw New TimeoutException("The WinForms thread did not answer. Open: " & String.Join(" | ", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Text)))
        End If
        Return CType(marshal.EndInvoke(pending), T)
    End Function

    Friend Sub Run(ByVal a As Action)
        Run(Function()
                a()
                Return True
            End Function)
        ThrowErrors()
    End Sub

    ''' <summary>Starts a step that opens a modal window, without waiting for it.</summary>
    Friend Sub Post(ByVal a As Action)
        Start()
        marshal.BeginInvoke(a)
    End Sub

    ''' <summary>What the program threw since the last look, taken away.</summary>
    Friend Function TakeErrors() As List(Of Exception)
        SyncLock errors
            Dim taken = errors.ToList()
            errors.Clear()
            Return taken
        End SyncLock
    End Function

    Private Sub ThrowErrors()
        SyncLock errors
            If errors.Count > 0 Then
                Dim first = errors(0)
                errors.Clear()
                Throw New Exception("The program threw: " & first.ToString(), first)
            End If
        End SyncLock
    End Sub

    ''' <summary>Waits, while the WinForms thread goes on, until the condition holds.</summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            ThrowErrors()
            Thread.Sleep(50)
        Loop While Date.Now < until
        Return False
    End Function

    ''' <summary>A window's title and what it says: a message box's text, or its controls' texts.</summary>
    Friend Function WindowText(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field IsNot Nothing Then Return f.Text & " " & CStr(field.GetValue(f))
        Return f.Text & " " & String.Join(" ", AllControls(f).Select(Function(c) c.Text))
    End Function

    Friend Function OpenWindows() As List(Of Form)
        Return Run(Function() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList())
    End Function

    ''' <summary>Waits for a shown window whose text holds the given text.</summary>
    Friend Function Window(ByVal text As String, Optional ByVal seconds As Double = 10) As Form
        Dim found As Form = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso WindowText(f).Contains(text))
                    Return found IsNot Nothing
                End Function, seconds)
        Thread.Sleep(200)
        If found Is Nothing Then
            Throw New Exception("No window says """ & text & """. Open: " & String.Join(" | ", Run(Function() OpenWindows().Select(Function(f) WindowText(f)).ToList())))
        End If
        Return found
    End Function

    ''' <summary>Waits for a shown window of the given kind.</summary>
    Friend Function Shown(Of T As Form)(Optional ByVal seconds As Double = 10) As T
        Dim found As T = Nothing
        If Not WaitFor(Function()
                           found = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                           Return found IsNot Nothing
                       End Function, seconds) Then
            Throw New Exception("No " & GetType(T).Name & " is shown. Open: " & String.Join(" | ", OpenWindows().Select(Function(f) f.Text)))
        End If
        ' A modal window is shown before its loop runs; a moment lets that loop start.
        Thread.Sleep(200)
        Return found
    End Function

    ''' <summary>Waits for a message box that says the text, closes it and returns all it said.</summary>
    Friend Function CloseMessage(ByVal text As String, Optional ByVal seconds As Double = 10) As String
        Dim f = Window(text, seconds)
        Dim said = Run(Function() WindowText(f))
        Run(Sub() f.Close())
        Return said
    End Function

    ''' <summary>
    ''' Each test starts from a new program: every window is disposed, so My.Forms makes new
    ''' default instances, and the settings are back at their defaults, past the first start.
    ''' </summary>
    Friend Sub Fresh()
        CloseAll()
        Run(Sub()
                Settings.Reset()
                Settings.firstrun = False
            End Sub)
    End Sub

    ''' <summary>Ends the program's windows, as quitting does; the settings stay for the next start.</summary>
    Friend Sub CloseAll()
        For Each f In Run(Function() Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).Reverse().ToList())
            Run(Sub() f.Close())
        Next
        Run(Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
                For Each p In GetType(Timer.My.MyProject.MyForms).GetFields(BindingFlags.Public Or BindingFlags.Instance).Where(Function(x) GetType(Form).IsAssignableFrom(x.FieldType))
                    Dim f = CType(p.GetValue(Forms), Form)
                    If f IsNot Nothing Then f.Dispose()
                Next
            End Sub)
    End Sub

    ''' <summary>Raises a control's event as a user's act would, through its protected On method.</summary>
    Friend Sub Raise(ByVal c As Object, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Every control inside a window.</summary>
    Friend Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function
End Module

''' <summary>Each test starts from a new program and leaves no window open behind it.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        Ui.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Fresh()
    End Sub

    Protected ReadOnly Property Main As Timer.Form1
        Get
            Return Forms.Form1
        End Get
    End Property

    ''' <summary>Starts the main window as My.Application does, past the first start.</summary>
    Protected Sub ShowMain()
        Ui.Run(Sub() Forms.Form1.Show())
    End Sub

    ''' <summary>Runs the kernel engine as Timer1_Tick does once a new second has come.</summary>
    Protected Sub KernelSteps(ByVal count As Integer)
        For i = 1 To count
            Ui.Run(Sub()
                       Forms.Form1.lastsecond = 0
                       Forms.Form1.kernelengine()
                   End Sub)
        Next
    End Sub

    ''' <summary>Closed: Mono may close a window without disposing it, but its handle is gone.</summary>
    Protected Shared Function Closed(ByVal f As Form) As Boolean
        Return f.IsDisposed OrElse Not f.IsHandleCreated
    End Function

    Protected Function Text(ByVal c As Func(Of Control)) As String
        Return Ui.Run(Function() c().Text)
    End Function
End Class
