Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread with a message loop, as the program runs them.
''' Message boxes are answered with their first button (OK, Yes) and their text kept in Messages;
''' a file dialog is answered with the next path in FilesToChoose, or cancelled when it is empty.
''' </summary>
Public Module Ui
    Private Host As Form
    ''' <summary>Set once the window has not answered: later calls fail at once rather than wait again.</summary>
    Private Stuck As Boolean
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly FilesToChoose As New Queue(Of String)
    Private ReadOnly Failures As New List(Of Exception)

    Private Sub Start()
        ' Mono's file dialogs throw on a recently-used list that a stopped run left half written;
        ' test.runsettings makes the tests' own folder their HOME, and each run starts without one.
        TempFile(".recently-used")
        ' Once, under load, the UI thread was seen gone before it was ready; it is started once more.
        Dim Failure As Exception = StartUiThread()
        If Failure IsNot Nothing Then Failure = StartUiThread()
        If Failure IsNot Nothing Then Throw New Exception("The UI thread did not start: " & Failure.Message, Failure)
    End Sub

    ''' <summary>Starts the UI thread and returns what kept it from being ready, if anything did.</summary>
    Private Function StartUiThread() As Exception
        Dim Ready As New ManualResetEvent(False)
        Dim StartFailure As Exception = Nothing
        Dim UiThread As New Thread(Sub()
                                   Try
                                       AddHandler Application.ThreadException, Sub(s, e) Failures.Add(e.Exception)
                                       Host = New Form()
                                       Dim Handle = Host.Handle
                                       Dim Watch As New System.Windows.Forms.Timer With {.Interval = 50}
                                       AddHandler Watch.Tick, AddressOf AnswerDialogs
                                       Watch.Start()
                                   Catch ex As Exception
                                       StartFailure = ex
                                   End Try
                                   Ready.Set()
                                   If StartFailure Is Nothing Then Application.Run()
                               End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        ' The test host keeps quiet about what its own threads throw, so a failed start is told here.
        If Not Ready.WaitOne(20000) Then StartFailure = New TimeoutException("no answer")
        If StartFailure IsNot Nothing Then Host = Nothing
        Return StartFailure
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Const Hidden = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim Kind As Type = Open.GetType()
            If Kind.Name = "MessageBoxForm" Then
                Messages.Add(Kind.GetField("msgbox_text", Hidden).GetValue(Open))
                CType(Kind.GetField("buttons", Hidden).GetValue(Open), Button())(0).PerformClick()
            ElseIf Kind.Name = "DialogForm" Then
                Dim Dialog As Object = Kind.GetField("owner", Hidden).GetValue(Open)
                If FilesToChoose.Count = 0 Then
                    Open.Close()
                Else
                    Dim DialogKind As Type = GetType(FileDialog)
                    CType(DialogKind.GetField("fileNameComboBox", Hidden).GetValue(Dialog), ComboBox).Text = FilesToChoose.Dequeue()
                    CType(DialogKind.GetField("openSaveButton", Hidden).GetValue(Dialog), Button).PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(Action As Action)
        SyncLock Messages
            If Host Is Nothing Then Start()
        End SyncLock
        If Stuck Then Throw New TimeoutException("The program's window stopped answering in an earlier test")
        If Not Host.InvokeRequired Then
            Action()
            Return
        End If
        Dim Failure As Exception = Nothing
        Dim Done = Host.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              Action()
                                                          Catch ex As Exception
                                                              Failure = ex
                                                          End Try
                                                      End Sub))
        ' A window left waiting for an answer fails the test rather than holding the run.
        If Not Done.AsyncWaitHandle.WaitOne(20000) Then
            Stuck = True
            Throw New TimeoutException("The program's window did not answer in time")
        End If
        If Failure Is Nothing AndAlso Failures.Count > 0 Then Failure = Failures(0) : Failures.Clear()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>Runs the function on the UI thread and returns its value.</summary>
    Public Function OnUi(Of T)(Action As Func(Of T)) As T
        Dim Result As T
        Run(Sub() Result = Action())
        Return Result
    End Function

    ''' <summary>The program's default form instances; they belong to the UI thread.</summary>
    Friend Function Forms() As ShotgunPinboard.My.MyProject.MyForms
        Return OnUi(Function() ShotgunPinboard.My.MyProject.Forms)
    End Function

    ''' <summary>A key typed into the control.</summary>
    Public Sub Press(Target As Control, Key As Char)
        Run(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {New KeyPressEventArgs(Key)}))
    End Sub

    ''' <summary>What the screen shows of an area of the control, drawing on top of it included.</summary>
    Public Function Screenshot(Target As Control, Area As Rectangle) As Bitmap
        Return OnUi(Function()
                        Application.DoEvents()
                        Dim Shot As New Bitmap(Area.Width, Area.Height)
                        Using G As Graphics = Graphics.FromImage(Shot)
                            G.CopyFromScreen(Target.PointToScreen(Area.Location), Point.Empty, Area.Size)
                        End Using
                        Return Shot
                    End Function)
    End Function

    ''' <summary>The colours the screen shows in an area of the map, drawing on top of it included.</summary>
    Public Function MapShows(Main As frmMainMap, Area As Rectangle) As List(Of Color)
        Dim Shot = Screenshot(Main.MapPbox, Area)
        Return Enumerable.Range(0, Area.Width * Area.Height).Select(Function(I) Shot.GetPixel(I Mod Area.Width, I \ Area.Width)).ToList()
    End Function

    ''' <summary>How many red pixels the screen shows on the map within 15 pixels of Around.</summary>
    Public Function RedPixels(Main As frmMainMap, Around As Point) As Integer
        Return MapShows(Main, New Rectangle(Around.X - 15, Around.Y - 15, 31, 31)).Where(Function(C) C.R > 200 AndAlso C.G < 60 AndAlso C.B < 60).Count
    End Function

    ''' <summary>Reads a field that the window keeps to itself (its plan, ruler, map lists).</summary>
    Public Function Peek(Target As Object, Name As String) As Object
        Return OnUi(Function() Target.GetType().GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Target))
    End Function

    ''' <summary>Right-clicks the map at Where and picks Item from the menu that opens there.</summary>
    Public Sub RightClickAndChoose(Main As frmMainMap, Where As Point, Item As ToolStripItem)
        RightClick(Main.MapPbox, Where)
        Run(Sub()
                Item.PerformClick()
                ' A click of the mouse also tells the context menu (ItemClicked); PerformClick does not under Mono.
                Dim Menu = TryCast(Item.Owner, ContextMenuStrip)
                If Menu IsNot Nothing Then GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Menu, {New ToolStripItemClickedEventArgs(Item)})
            End Sub)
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
    ''' Puts the pointer at Where in the control and raises its mouse event Kind ("Down", "Move",
    ''' "Up") as the mouse would; the program reads the pointer's own position.
    ''' </summary>
    Public Sub Mouse(Target As Control, Kind As String, Where As Point, Optional Buttons As MouseButtons = MouseButtons.Left)
        Run(Sub()
                Cursor.Position = Target.PointToScreen(Where)
                GetType(Control).GetMethod("OnMouse" & Kind, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {New MouseEventArgs(Buttons, 1, Where.X, Where.Y, 0)})
            End Sub)
    End Sub

    ''' <summary>The pointer moved to Where and the press of a right click, before its menu opens.</summary>
    Public Sub RightClick(Target As Control, Where As Point)
        Mouse(Target, "Move", Where, MouseButtons.None)
        Mouse(Target, "Down", Where, MouseButtons.Right)
    End Sub

    ''' <summary>A file of the given name in the tests' own temporary folder, not there yet.</summary>
    Public Function TempFile(Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "ShotgunPinboardTests")
        Directory.CreateDirectory(Folder)
        Dim File As String = Path.Combine(Folder, Name)
        IO.File.Delete(File)
        Return File
    End Function

    ''' <summary>A bitmap of the given size, saved as a file, that the tests load as a map.</summary>
    Public Function MakeImage(Width As Integer, Height As Integer, Optional Name As String = "map.bmp") As String
        Dim File As String = TempFile(Name)
        Using Picture As New Bitmap(Width, Height)
            Using G As Graphics = Graphics.FromImage(Picture)
                G.Clear(Color.LightSteelBlue)
            End Using
            Picture.Save(File, Imaging.ImageFormat.Bmp)
        End Using
        Return File
    End Function

    ''' <summary>A fresh main window with a map of the given size loaded by Load Map (Image Only).</summary>
    Public Function MainWindowWithMap(Optional Width As Integer = 1600, Optional Height As Integer = 1200) As frmMainMap
        Dim Main = NewMainWindow()
        FilesToChoose.Enqueue(MakeImage(Width, Height))
        Run(Sub() Main.ChooseMapToolStripMenuItem.PerformClick())
        Pump()
        Return Main
    End Function

    ''' <summary>
    ''' Disposes every default instance, then shows a fresh main window as the program starts it.
    ''' </summary>
    Public Function NewMainWindow() As frmMainMap
        Dim Main As frmMainMap = Nothing
        Run(Sub()
                Dim Instances = ShotgunPinboard.My.MyProject.Forms
                For Each Prop In Instances.GetType().GetProperties()
                    If GetType(Form).IsAssignableFrom(Prop.PropertyType) Then Prop.SetValue(Instances, Nothing)
                Next
                Messages.Clear()
                FilesToChoose.Clear()
                Main = ShotgunPinboard.My.MyProject.Forms.frmMainMap
                Main.Show()
            End Sub)
        Pump()
        Return Main
    End Function
End Module
