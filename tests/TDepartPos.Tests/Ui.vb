Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread, answers the dialogs they open (registered with
''' OnDialog) and closes every message box, recording its text in Messages so tests can read it.
''' </summary>
Public Module Ui
    Private m_thread As Thread
    Private m_host As Form
    Private m_timer As System.Windows.Forms.Timer
    Private ReadOnly m_handlers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly m_answering As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Public MessageAnswer As DialogResult = DialogResult.Yes

    Private Sub StartThread()
        Dim p_ready As New ManualResetEvent(False)
        m_thread = New Thread(Sub()
                                  m_host = New Form()
                                  Dim p_handle = m_host.Handle
                                  m_timer = New System.Windows.Forms.Timer With {.Interval = 150}
                                  AddHandler m_timer.Tick, AddressOf Tick
                                  m_timer.Start()
                                  p_ready.Set()
                                  Application.Run()
                              End Sub)
        m_thread.SetApartmentState(ApartmentState.STA)
        m_thread.IsBackground = True
        m_thread.Start()
        p_ready.WaitOne()
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal p_action As Action)
        If m_thread Is Nothing Then StartThread()
        Dim p_err As Exception = Nothing
        m_host.Invoke(New MethodInvoker(Sub()
                                            Try
                                                p_action()
                                            Catch ex As Exception
                                                p_err = ex
                                            End Try
                                        End Sub))
        If p_err IsNot Nothing Then Throw New Exception(p_err.ToString(), p_err)
    End Sub

    ''' <summary>Answers the next form of type T that opens (once).</summary>
    Public Sub OnDialog(Of T As Form)(ByVal p_action As Action(Of T))
        SyncLock m_handlers
            m_handlers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                           Function(f) TypeOf f Is T, Sub(f) p_action(CType(f, T))))
        End SyncLock
    End Sub

    ''' <summary>Lets the UI thread's message loop run for a while (timers, toasts, dialogs).</summary>
    Public Sub Pump(Optional ByVal p_intMs As Integer = 300)
        Dim p_end = Date.Now.AddMilliseconds(p_intMs)
        While Date.Now < p_end
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Raises a control's event as the user's action would (e.g. "OnDoubleClick").</summary>
    Public Sub Raise(ByVal p_control As Control, ByVal p_strMethod As String, Optional ByVal p_args As EventArgs = Nothing)
        p_control.GetType().GetMethod(p_strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                      Nothing, {If(p_args, EventArgs.Empty).GetType()}, Nothing).Invoke(p_control, {If(p_args, EventArgs.Empty)})
    End Sub

    Public Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End SyncLock
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each p_form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not p_form.Visible OrElse m_answering.Contains(p_form) Then Continue For
            If p_form.GetType().Name.Contains("MessageBox") Then
                Dim p_texts = p_form.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                              Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(p_form)))
                SyncLock Messages
                    Messages.Add(p_form.Text & ": " & String.Join(" ", p_texts.Where(Function(s) Not String.IsNullOrEmpty(s))))
                End SyncLock
                p_form.DialogResult = MessageAnswer
                Continue For
            End If
            Dim p_found As Action(Of Form) = Nothing
            SyncLock m_handlers
                For Each p_pair In m_handlers
                    If p_pair.Key(p_form) Then p_found = p_pair.Value : m_handlers.Remove(p_pair) : Exit For
                Next
            End SyncLock
            If p_found IsNot Nothing Then
                ' the answer runs after this tick, so the timer goes on answering the dialogs it opens
                Dim p_dialog As Form = p_form
                m_answering.Add(p_dialog)
                m_host.BeginInvoke(New MethodInvoker(Sub()
                                                         Try
                                                             p_found(p_dialog)
                                                         Catch ex As Exception
                                                             ' a failing answer closes its dialog, so the test fails instead of hanging
                                                             SyncLock Messages
                                                                 Messages.Add("answer failed: " & ex.Message)
                                                             End SyncLock
                                                             p_dialog.Close()
                                                         Finally
                                                             m_answering.Remove(p_dialog)
                                                         End Try
                                                     End Sub))
            End If
        Next
    End Sub
End Module
