Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share one run of the program; the stand-ins they started end with them.
''' </summary>
<CollectionDefinition("MURLS")>
Public Class ProgramRun
    Implements ICollectionFixture(Of ProgramRun), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each prcStandIn As Process In lstStandIns
            prcStandIn.Kill()
        Next
    End Sub
End Class

''' <summary>
''' Starts MURLS as its start does, on a UI thread of its own, with http_proxy pointing at the
''' stand-in in stubs/, and runs the tests' steps on that thread, where the program's default
''' instances (My.Forms) live.
''' </summary>
Friend Module Program
    ' A window of the UI thread's own that steps are sent through: the main form's handle may be
    ' made again while it opens.
    Private ctlUI As Control
    Friend ReadOnly lstStandIns As New List(Of Process)

    Friend Sub StartProgram()
        If ctlUI IsNot Nothing Then Return
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & StartStandIn("2.4.1"))
        Dim thrdUI As New Thread(Sub()
                                     Settings.Reset()
                                     Dim ctlNew As New Control
                                     ctlNew.Handle.ToString()
                                     ctlUI = ctlNew
                                     Global.URL_Shortener.My.MyProject.Application.Run(New String() {})
                                 End Sub)
        thrdUI.SetApartmentState(ApartmentState.STA)
        thrdUI.IsBackground = True
        thrdUI.Start()
        ' Steps run once Form1 is shown and its Load has filled the shorteners.
        WaitFor(Function() OpenForms().OfType(Of Form1).Any(Function(f) f.Visible AndAlso f.URLShorteners(30) IsNot Nothing))
    End Sub

    ''' <summary>
    ''' Starts the stand-in that answers version strVersion to the update check and returns its port.
    ''' </summary>
    Friend Function StartStandIn(ByVal strVersion As String) As Integer
        Dim lsnFree As New Sockets.TcpListener(IPAddress.Loopback, 0)
        lsnFree.Start()
        Dim intPort As Integer = CType(lsnFree.LocalEndpoint, IPEndPoint).Port
        lsnFree.Stop()
        Dim strStandIn As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StubServer.exe")
        Dim prcStandIn As Process = Process.Start(New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & strStandIn & """ " & intPort & " " & strVersion) With {.UseShellExecute = False})
        lstStandIns.Add(prcStandIn)
        WaitFor(Function()
                    Try
                        Using New Sockets.TcpClient("127.0.0.1", intPort)
                        End Using
                        Return True
                    Catch ex As Sockets.SocketException
                        Return False
                    End Try
                End Function)
        Return intPort
    End Function

    ''' <summary>
    ''' Runs fnStep on the UI thread and returns what it returns.
    ''' </summary>
    Friend Function OnUI(Of T)(ByVal fnStep As Func(Of T)) As T
        StartProgram()
        Return CType(ctlUI.Invoke(fnStep), T)
    End Function

    Friend Sub OnUI(ByVal actStep As Action)
        OnUI(Function()
                 actStep()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Runs actStep on the UI thread and answers the message box it shows, if any, as
    ''' AnswerMessageBox does. Returns the box's caption and text, or Nothing when none opened.
    ''' </summary>
    Friend Function OnUIAnswering(ByVal actStep As Action) As String
        StartProgram()
        Dim arsStep As IAsyncResult = ctlUI.BeginInvoke(actStep)
        Dim strMessage As String = Nothing
        Dim datEnd As Date = Now.AddSeconds(10)
        Do Until arsStep.IsCompleted Or strMessage IsNot Nothing Or Now > datEnd
            strMessage = AnswerMessageBox(50)
        Loop
        ctlUI.EndInvoke(arsStep)
        Return strMessage
    End Function

    ''' <summary>
    ''' Waits up to intMilliseconds for a message box, presses its strButton (No unless given) or
    ''' else its first button, and returns "caption: text", or Nothing when none opened.
    ''' </summary>
    Friend Function AnswerMessageBox(Optional ByVal intMilliseconds As Integer = 10000, Optional ByVal strButton As String = "No") As String
        Dim frmBox As Form = WaitFor(Function() OpenForms().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.IsHandleCreated), intMilliseconds)
        If frmBox Is Nothing Then Return Nothing
        Dim strText As String = frmBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)
        Dim aryButtons() As Button = frmBox.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)
        Dim btnAnswer As Button = If(aryButtons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = strButton), aryButtons(0))
        frmBox.Invoke(New Action(AddressOf btnAnswer.PerformClick))
        ' Until the box has closed, the forms it disabled ignore clicks.
        WaitFor(Function() OpenForms().All(Function(f) f IsNot frmBox And f.Enabled))
        Return frmBox.Text & ": " & strText
    End Function

    ''' <summary>
    ''' Calls a protected event method, such as OnKeyDown, as the control does for real input.
    ''' </summary>
    Friend Sub Raise(ByVal ctlTarget As Control, ByVal strMethod As String, ByVal objArgs As EventArgs)
        GetType(Control).GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctlTarget, {objArgs})
    End Sub

    Friend Function WaitFor(Of T)(ByVal fnValue As Func(Of T), Optional ByVal intMilliseconds As Integer = 20000) As T
        Dim datEnd As Date = Now.AddMilliseconds(intMilliseconds)
        Do
            Dim objValue As T = fnValue()
            If objValue IsNot Nothing AndAlso Not objValue.Equals(False) Then Return objValue
            If Now > datEnd Then Return Nothing
            Thread.Sleep(20)
        Loop
    End Function

    Private Function OpenForms() As Form()
        Do
            Try
                Return Application.OpenForms.Cast(Of Form).ToArray()
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Function

    Friend ReadOnly Property Main As Form1
        Get
            Return Global.URL_Shortener.My.MyProject.Forms.Form1
        End Get
    End Property

    Friend ReadOnly Property Options As frmOptions
        Get
            Return Global.URL_Shortener.My.MyProject.Forms.frmOptions
        End Get
    End Property

    Friend ReadOnly Property Settings As Global.URL_Shortener.My.MySettings
        Get
            Return Global.URL_Shortener.My.MySettings.Default
        End Get
    End Property
End Module
