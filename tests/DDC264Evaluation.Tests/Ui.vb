Imports System.Reflection
Imports System.Threading
Imports DDC264_Evaluation

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its Main does, on a UI thread of its own, and answers the modal
''' dialogs it opens as a user would: message boxes with the queued answer (else their first
''' button), file dialogs with the queued file name (else Cancel). Tests run their steps on that
''' thread through Run, where the program's default form instances live.
''' </summary>
Friend Module Ui
    ''' <summary>The text of every message box shown, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Files As New Queue(Of String)

    Private Host As Main_Renamed
    Private ReadOnly Shown As New ManualResetEventSlim(False)

    ''' <summary>The program's main window; touch it only inside Run.</summary>
    Public ReadOnly Property Main As Main_Renamed
        Get
            SyncLock Messages
                If Host Is Nothing Then Start()
            End SyncLock
            Return Host
        End Get
    End Property

    Private Sub Start()
        Dim t As New Thread(
            Sub()
                Dim dialogs As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler dialogs.Tick, AddressOf AnswerDialogs
                dialogs.Start()
                Host = Global.DDC264_Evaluation.My.MyProject.Forms.Main_Renamed
                AddHandler Host.Shown, Sub() Shown.Set()
                Main_Renamed.Main()
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not Shown.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The main window did not open.")
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             Host.Invoke(Sub() Application.ExitThread())
                                                             t.Join()
                                                         End Sub
    End Sub

    ''' <summary>The main window's status text.</summary>
    Public ReadOnly Property Status As String
        Get
            Return Run(Function() Main.MainStatusBar.Items(1).Text)
        End Get
    End Property

    Public Sub Run(ByVal Action As Action)
        Main.Invoke(Action)
    End Sub

    Public Function Run(Of T)(ByVal Func As Func(Of T)) As T
        Return DirectCast(Main.Invoke(Func), T)
    End Function

    ''' <summary>Clicks a control's handler as the user would and returns the messages it showed.</summary>
    Public Function Click(ByVal Button As Button) As List(Of String)
        Dim before = Messages.Count
        Run(Sub() Button.PerformClick())
        Return Messages.Skip(before).ToList()
    End Function

    ''' <summary>
    ''' Calls a handler of a form by name, as its control's event would; for the controls that the
    ''' shipped mode hides. Returns the messages it showed.
    ''' </summary>
    Public Function Fire(ByVal Target As Object, ByVal Handler As String) As List(Of String)
        Dim before = Messages.Count
        Dim m = Target.GetType().GetMethod(Handler, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
        Run(Sub() m.Invoke(Target, New Object() {Target, EventArgs.Empty}))
        Return Messages.Skip(before).ToList()
    End Function

    ''' <summary>
    ''' The colour on the screen at a point of a control, once its form is raised and repainted:
    ''' what the user sees there, other controls in front included.
    ''' </summary>
    Public Function Seen(ByVal Target As Control, ByVal At As Point) As Color
        Return Run(Function()
                       Target.FindForm().BringToFront()
                       Target.FindForm().Refresh()
                       Application.DoEvents()
                       Using b As New Bitmap(1, 1)
                           Using g = Graphics.FromImage(b)
                               g.CopyFromScreen(Target.PointToScreen(At), Point.Empty, New Size(1, 1))
                           End Using
                           Return b.GetPixel(0, 0)
                       End Using
                   End Function)
    End Function

    ''' <summary>
    ''' Mono's file dialog draws thumbnails of the images in its folder on a thread that keeps a
    ''' lock while it waits for the UI thread, and closing the dialog takes that lock: closing it
    ''' from this timer meanwhile deadlocks. So the thumbnails are stopped from another thread
    ''' first, and the dialog is answered on a later tick.
    ''' </summary>
    Private Function ThumbnailsStopped(ByVal Dialog As Form) As Boolean
        Dim view = Dialog.Controls.Cast(Of Control).FirstOrDefault(Function(c) c.GetType().Name = "MWFFileView")
        Dim maker = view?.GetType().GetField("thumbCreator", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(view)
        If maker Is Nothing OrElse CBool(maker.GetType().GetField("stopped", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(maker)) Then Return True
        ThreadPool.QueueUserWorkItem(Sub(state) maker.GetType().GetMethod("Stop").Invoke(maker, Nothing))
        Return False
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim wanted = If(Answers.Count > 0, Answers.Dequeue(), buttons.First().DialogResult)
                buttons.First(Function(b) b.DialogResult = wanted).PerformClick()
            ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" AndAlso f.Controls.OfType(Of ComboBox).Any() Then
                If Not ThumbnailsStopped(f) Then Continue For
                If Files.Count = 0 Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Files.Dequeue()
                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                End If
            End If
        Next
    End Sub
End Module
