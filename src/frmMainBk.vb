' Shows a full-window background picture whose layout is chosen by an integer code in
' main_ParamList.m_intMainBackImageDisplayType. On load, the form maps that code to a layout and
' shows a copy of tcpimage.jpg from the startup folder, if the file exists. The four menu handlers
' write a new code back to the shared parameter and apply the matching layout, so that
' ShowBackImage would map the stored code back to the same layout. Every routine clears errors
' silently and does not report them.
Imports System.Windows.Forms.Application
Imports System.Environment
Public Class frmMainBk

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the window is maximized again on every
    ''' activation and not just once.
    ''' </summary>
    Private Sub frmMainBk_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error GoTo L0
        Me.WindowState = FormWindowState.Maximized
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmMainBk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ShowBackImage()
    End Sub

    ''' <summary>
    ''' Returns the startup folder with exactly one trailing separator, ready for a file name to be
    ''' appended; on error it returns an empty string.
    ''' </summary>
    Private Function LoadConfigPath() As String
        On Error GoTo L0
        Dim sReturnAppPath As String = ""
        Dim sAppPath As String
        sAppPath = Trim(StartupPath.ToString())
        ' Mid from the last index yields the final character, so a separator is added only when
        ' missing.
        If (Mid(sAppPath, sAppPath.Length) <> IO.Path.DirectorySeparatorChar) Then
            sAppPath = sAppPath & IO.Path.DirectorySeparatorChar
        End If
        LoadConfigPath = sAppPath
        Exit Function
L0:
        Err.Clear()
        Return sReturnAppPath
    End Function
    ''' <summary>
    ''' A path that does not exist gives False, and a path that makes FileInfo throw also falls
    ''' through to L0 and gives False.
    ''' </summary>
    Private Function JugedFileExists(ByVal p_strFileName As String) As Boolean
        On Error GoTo L0
        Dim bReturn As Boolean = False
        Dim p_FileFO As New System.IO.FileInfo(p_strFileName)
        If p_FileFO.Exists Then
            JugedFileExists = True
        Else
            JugedFileExists = bReturn
        End If
        Exit Function
L0:
        Err.Clear()
        Return bReturn
    End Function
    Private Sub ShowBackImage()
        On Error GoTo L0
        ' Code 1 gives Center, 2 Stretch and 3 Zoom; any other value, such as 0 or 7, gives Tile.
        Select Case main_ParamList.m_intMainBackImageDisplayType
            Case 1
                Me.BackgroundImageLayout = ImageLayout.Center
            Case 2
                Me.BackgroundImageLayout = ImageLayout.Stretch
            Case 3
                Me.BackgroundImageLayout = ImageLayout.Zoom
            Case Else
                Me.BackgroundImageLayout = ImageLayout.Tile
        End Select

        Dim p_sFile As String = LoadConfigPath() & "tcpimage.jpg"
        If JugedFileExists(p_sFile) Then
            Dim temp As Image
            Dim img As Image = Image.FromFile(p_sFile)
            ' Copying into a new Bitmap and then disposing the loaded image releases the file lock
            ' that Image.FromFile holds.
            temp = New Bitmap(img)
            img.Dispose()
            Me.BackgroundImage = temp

        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub 居中显示ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 居中显示ToolStripMenuItem.Click
        On Error GoTo L0
        main_ParamList.m_intMainBackImageDisplayType = 1
        Me.BackgroundImageLayout = ImageLayout.Center
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub 平铺显示ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 平铺显示ToolStripMenuItem.Click
        On Error GoTo L0
        ' Tile is stored as 0, which ShowBackImage reaches through Case Else.
        main_ParamList.m_intMainBackImageDisplayType = 0
        Me.BackgroundImageLayout = ImageLayout.Tile
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub 缩放显示ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 缩放显示ToolStripMenuItem.Click
        On Error GoTo L0
        main_ParamList.m_intMainBackImageDisplayType = 2
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub 按比例缩放ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 按比例缩放ToolStripMenuItem.Click
        On Error GoTo L0
        main_ParamList.m_intMainBackImageDisplayType = 3
        Me.BackgroundImageLayout = ImageLayout.Zoom
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
