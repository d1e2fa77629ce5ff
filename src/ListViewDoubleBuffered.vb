Option Strict Off
''' <summary>
''' 双缓冲列表: a ListView that paints through a back buffer, so refilling a long report list does
''' not flicker. Everything else is the plain ListView.
''' </summary>
Public Class ListViewDoubleBuffered
    Inherits System.Windows.Forms.ListView

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
    End Sub
End Class
