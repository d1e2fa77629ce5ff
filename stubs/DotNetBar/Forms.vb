' Stand-in for DevComponents DotNetBar, written from the program's callers: the form base class
' and the toast message that mdlPublic.ShowTostMessage shows.

Namespace DevComponents.DotNetBar

    ''' <summary>Base class of the program's forms; a plain Form.</summary>
    Public Class OfficeForm
        Inherits Form
    End Class

    ''' <summary>Shows a short message over a form for a while, without blocking the caller.</summary>
    Public NotInheritable Class ToastNotification

        ''' <summary>The last messages shown, oldest first (at most 100), for tests to read.</summary>
        Public Shared ReadOnly Messages As New List(Of String)

        Private Sub New()
        End Sub

        Public Shared Sub Show(ByVal parent As Control, ByVal message As String, ByVal image As Image,
                               ByVal timeoutInterval As Integer, ByVal glowColor As eToastGlowColor,
                               ByVal toastPosition As eToastPosition)
            SyncLock Messages
                Messages.Add(message)
                If Messages.Count > 100 Then Messages.RemoveAt(0)
            End SyncLock
            Trace.WriteLine("ToastNotification: " & message)

            If parent Is Nothing OrElse parent.IsDisposed Then Exit Sub
            Dim host As Control = parent.FindForm()
            If host Is Nothing Then host = parent
            If host.IsDisposed Then Exit Sub

            Dim lbl As New Label With {
                .AutoSize = False,
                .Text = message,
                .BackColor = Color.FromArgb(60, 60, 60),
                .ForeColor = Color.White,
                .Padding = New Padding(14, 10, 14, 10),
                .TextAlign = ContentAlignment.MiddleCenter,
                .BorderStyle = BorderStyle.FixedSingle,
                .UseCompatibleTextRendering = True}
            ' Mono's preferred size counts the border only with compatible text rendering; a line that
            ' does not fit in the box is not drawn.
            lbl.Size = lbl.GetPreferredSize(New Size(Math.Max(100, host.ClientSize.Width - 40), 0))
            If toastPosition = eToastPosition.BottomLeft Then
                lbl.Location = New Point(10, host.ClientSize.Height - lbl.Height - 10)
            Else
                lbl.Location = New Point((host.ClientSize.Width - lbl.Width) \ 2, (host.ClientSize.Height - lbl.Height) \ 2)
            End If
            host.Controls.Add(lbl)
            lbl.BringToFront()

            Dim t As New System.Windows.Forms.Timer With {.Interval = Math.Max(1, timeoutInterval)}
            AddHandler t.Tick, Sub(s, e)
                                   t.Stop()
                                   t.Dispose()
                                   If Not lbl.IsDisposed Then lbl.Dispose()
                               End Sub
            t.Start()
        End Sub

    End Class

End Namespace
