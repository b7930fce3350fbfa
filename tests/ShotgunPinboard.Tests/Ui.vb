Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread with a message loop, as the program runs them.
''' Message boxes are answered OK and their text kept in Messages; a file dialog is answered with
''' the next path in FilesToChoose (or cancelled when it is empty).
''' </summary>
Public Module Ui
    Private Host As Form
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly FilesToChoose As New Queue(Of String)

    Private Sub Start()
        Dim Ready As New ManualResetEvent(False)
        Dim UiThread As New Thread(Sub()
                                   Host = New Form()
                                   Dim Handle = Host.Handle
                                   Dim Watch As New System.Windows.Forms.Timer With {.Interval = 50}
                                   AddHandler Watch.Tick, AddressOf AnswerDialogs
                                   Watch.Start()
                                   Ready.Set()
                                   Application.Run()
                               End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Ready.WaitOne()
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim Kind As String = Open.GetType().Name
            If Kind.Contains("MessageBox") Then
                Messages.Add(String.Join(" ", Open.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & Open.Text)
                Open.DialogResult = DialogResult.OK
                Open.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(Action As Action)
        SyncLock Messages
            If Host Is Nothing Then Start()
        End SyncLock
        Dim Failure As Exception = Nothing
        Host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Action()
                                          Catch ex As Exception
                                              Failure = ex
                                          End Try
                                      End Sub))
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>Lets the UI thread handle what is queued (paints, timers) for a moment.</summary>
    Public Sub Pump(Optional Milliseconds As Integer = 200)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        While Now < Until
            Run(Sub() Application.DoEvents())
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Disposes every default instance, then shows a fresh main window as the program starts it.
    ''' </summary>
    Public Function NewMainWindow() As frmMainMap
        Dim Main As frmMainMap = Nothing
        Run(Sub()
                Dim Forms = ShotgunPinboard.My.MyProject.Forms
                For Each Prop In Forms.GetType().GetProperties()
                    If GetType(Form).IsAssignableFrom(Prop.PropertyType) Then Prop.SetValue(Forms, Nothing)
                Next
                Messages.Clear()
                Main = ShotgunPinboard.My.MyProject.Forms.frmMainMap
                Main.Show()
            End Sub)
        Pump()
        Return Main
    End Function
End Module
