Imports Awesomium.Core
Imports Awesomium.Windows.Forms
Public Class Form1
    ''' <summary>
    ''' Timer1_Tick treats any nonzero result as the button being pressed.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' Holds the link under the pointer, or an empty string when there is none.
    ''' wcNews_TargetURLChanged writes it and Timer1_Tick reads it.
    ''' </summary>
    Dim theLink As String
    ''' <summary>
    ''' Holds the button state from the previous tick, so Timer1_Tick can tell a new press from a
    ''' held one.
    ''' </summary>
    Dim leftDown As Boolean
    'Window Draggable
    Dim drag As Boolean
    ''' <summary>
    ''' Holds the cursor's offset from the window's corner at the moment of grabbing. For example,
    ''' with the cursor at screen X 500 and Left at 300, mousex is 200, so moving the cursor to 650
    ''' puts Left at 450.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    'Drag Form
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown, PictureBox2.MouseDown, PictureBox1.MouseDown, MyBase.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top

    End Sub

    ''' <summary>
    ''' Screen coordinates from Cursor.Position are used because e.Location is relative to whichever
    ''' control raised the event.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove, PictureBox2.MouseMove, PictureBox1.MouseMove, MyBase.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp, PictureBox2.MouseUp, PictureBox1.MouseUp, MyBase.MouseUp
        drag = False
    End Sub

    'btnClose
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Errors from Close are ignored.
        On Error Resume Next
        Me.Close()
    End Sub

    'Form Load
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        wcNews.Source = New Uri("http://news.example/gta5mods/news.html")

        If My.Settings.mods = True Then
            togMods.Checked = True
        Else
            togMods.Checked = False
        End If
        lblVer.Text = "Version: " & Application.ProductVersion & " | Created by: Sample Author (sampleauthor)"
    End Sub
    'Open in the default browser rather than IN awesomium cause it might crash
    Private Sub wcNews_TargetURLChanged(sender As Object, e As UrlEventArgs) Handles wcNews.TargetURLChanged
        ' Clearing the link when the pointer leaves it stops a later click on blank space from
        ' opening a stale URL.
        If wcNews.HasTargetURL Then
            theLink = wcNews.TargetURL.ToString
        Else
            theLink = ""
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' GetAsyncKeyState(Keys.LButton) reads the left mouse button system-wide, so a click opens
        ' the hovered news link even though Awesomium never reports it. A held button opens it only
        ' once. Only absolute http or https links are passed on.
        Dim wasDown As Boolean = leftDown
        leftDown = GetAsyncKeyState(Keys.LButton) <> 0
        If leftDown And Not wasDown Then
            If theLink = "" Then
            Else
                Dim target As Uri = Nothing
                If Uri.TryCreate(theLink, UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                    Process.Start(theLink)
                End If
            End If
        End If
    End Sub
    'Start GTA
    Private Sub btnPlaySteam_Click(sender As Object, e As EventArgs) Handles btnPlaySteam.Click
        On Error Resume Next
        ' Because of Resume Next, the window closes even if the URL fails to start.
        Process.Start("steam://rungameid/271590")
        Me.Close()
    End Sub

    Private Sub btnPlaySC_Click(sender As Object, e As EventArgs) Handles btnPlaySC.Click
        ' The text "null" means no executable has been chosen yet. In that case this click only
        ' opens the picker, and the next click launches.
        If My.Settings.filename = "null" Then
            ofd.ShowDialog()
        Else
            ' If Shell fails, the form stays open and shows the error.
            On Error Resume Next
            Shell(My.Settings.filename)
            ' Err.Number stays 0 only when Shell raised no error.
            If Err.Number = 0 Then Me.Close() Else MsgBox(Err.Description, MsgBoxStyle.Critical, "Grand Theft Auto V")
        End If
    End Sub
    Private Sub ofd_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ofd.FileOk
        ' The path is saved right away, so the next play click runs it without asking again.
        My.Settings.filename = ofd.FileName
        My.Settings.Save()
        MsgBox("You have selected " & My.Settings.filename & ".", MsgBoxStyle.Information, "Grand Theft Auto V")
    End Sub
    Private Sub ResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToolStripMenuItem.Click
        ' FileOk fires only when a file is confirmed, so cancelling keeps the old path.
        ofd.ShowDialog()
    End Sub

    Private Sub togMods_CheckedChanged(sender As Object) Handles togMods.CheckedChanged
        ' The setting is saved before the renames run, so a failed rename can leave the setting
        ' and the files out of step.
        If togMods.Checked = True Then
            My.Settings.mods = True
            My.Settings.Save()
            onMods()
        ElseIf togMods.Checked = False Then
            My.Settings.mods = False
            My.Settings.Save()
            offMods()
        End If
    End Sub
    'Enable / Disable Mods functions
    Private Sub offMods()
        Try
            ' The new name must be a bare file name, not a path. A missing file is passed over; any
            ' other failed rename skips the renames after it and is shown.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ScriptHookV.dll") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\ScriptHookV.dll", "ScriptHookV.disabled")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ScriptHookVDotNet.dll") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\ScriptHookVDotNet.dll", "ScriptHookVDotNet.disabled")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\dinput8.dll") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\dinput8.dll", "dinput8.disabled")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Grand Theft Auto V")
        End Try
    End Sub
    Private Sub onMods()
        ' Mirrors offMods: each .disabled file that exists gets its .dll name back, in the same
        ' fixed order.
        Try
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ScriptHookV.disabled") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\ScriptHookV.disabled", "ScriptHookV.dll")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\ScriptHookVDotNet.disabled") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\ScriptHookVDotNet.disabled", "ScriptHookVDotNet.dll")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\dinput8.disabled") Then My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\dinput8.disabled", "dinput8.dll")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Grand Theft Auto V")
        End Try
    End Sub
End Class
