Public Class FormTests

    <Fact>
    Sub StartOpensMainWindowWithIconImagesAndMenu()
        Dim main = PictureResize.My.MyProject.Forms.Form1
        main.Show()
        Assert.NotNull(main.Icon)
        For Each b In {main.btnAddImg, main.btnAddFolder, main.Button4, main.Button5}
            Assert.NotNull(b.Image)
        Next
        Assert.Equal({"&Файл", "&Настройки", "&О программе"}, main.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        main.Close()
    End Sub
End Class
