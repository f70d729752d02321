Imports PictureResize.My

' Test helper: each test gets the main window shown, the settings dialog as the designer sets it,
' and a folder of its own.
Public MustInherit Class MainWindowTest
    Implements IDisposable

    Protected ReadOnly dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    Protected ReadOnly main As New Form1

    Sub New()
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        MyProject.Forms.frmServise = Nothing
        IO.Directory.Delete(dir, True)
    End Sub
End Class
