' Points the process's standard output (file descriptor 1, which a started program inherits) at a
' file until disposed.
Public Class StandardOutputCapture
    Implements IDisposable

    Private Declare Function dup Lib "libc" (fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (fd As Integer, fd2 As Integer) As Integer

    Private ReadOnly saved As Integer
    Private ReadOnly target As FileStream

    Public Sub New(path As String)
        target = New FileStream(path, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
        saved = dup(1)
        dup2(target.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dup2(saved, 1)
        target.Dispose()
    End Sub
End Class
