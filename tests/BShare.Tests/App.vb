Imports System.Threading

<Assembly: Apartment(ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>
''' Starts the program's main window once, as My.Application does, and lets the tests wait on it
''' while its timers and message loop run.
''' </summary>
Public Module App

    ''' <summary>
    ''' The default instance the program itself uses (API, Searcher, NewTorrent...).
    ''' </summary>
    Public ReadOnly Property Main As Global.BShare.Form1
        Get
            Dim f = Global.BShare.My.MyProject.Forms.Form1
            If Not f.Visible Then
                f.Show()
                WaitFor(Function() Global.BShare.API.IsRunning)
            End If
            Return f
        End Get
    End Property

    ''' <summary>
    ''' Runs the message loop until the condition holds; fails after the timeout.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim limit = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > limit Then Assert.Fail("Timed out waiting")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Sub Pump(ByVal milliseconds As Integer)
        Dim limit = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Acts on the next open window of type T (a dialog shown with ShowDialog blocks the caller, so
    ''' a timer inside its own message loop does the work).
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        Dim poll As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                  poll.Stop()
                                  act(f)
                              End Sub
        poll.Start()
    End Sub

End Module
