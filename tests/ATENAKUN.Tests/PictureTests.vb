''' <summary>
''' Double-clicks the picture box of PrintPop to change the label picture. Opened from the main
''' window in the free edition, the change is refused with a notice. A PrintPop made with its
''' picture flag on copies the picked file beside the exe and records its name in FormStyle.xml.
''' </summary>
Public Class PictureTests
    <Fact>
    Public Sub TheFreeEditionRefusesAnotherPicture()
        Reset()
        Dim link As Boolean
        Run(Sub(main)
                Fill(main, ThreeAddresses)
                Answer(Sub(f)
                           Dim pop As PrintPop = DirectCast(f, PrintPop)
                           DoubleClick(pop.pbxImage)
                           link = pop.LinkLabel1.Visible
                           pop.btnCansel.PerformClick()
                       End Sub, Press(DialogResult.OK))
                main.btnPrint.PerformClick()
            End Sub)
        Assert.True(link)
        Assert.StartsWith("お願い: 申し訳ありませんが、無料版では画像の変更はできません。", Shown(2))
    End Sub

    ' Behind the free edition's check: PrintPop is opened with the picture flag on.
    <Fact>
    Public Sub AChosenPictureIsCopiedAndRemembered()
        Reset()
        Dim other As String = IO.Path.Combine(IO.Path.GetTempPath(), "logo.png")
        IO.File.Copy(IO.Path.Combine(Folder, "atenadori.jpg"), other, True)
        ' The picture is picked from the temp folder, and logo.png is removed beside the exe, so
        ' only the copy can bring it back.
        IO.File.Delete(IO.Path.Combine(Folder, "logo.png"))
        Dim location As String = Nothing
        Dim remembered As String = Nothing
        Run(Sub(main)
                Dim pop As New PrintPop(main.dgvMeisai, False, True)
                Answer(Sub(f)
                           DoubleClick(pop.pbxImage)
                           location = pop.pbxImage.ImageLocation
                           pop.btnCansel.PerformClick()
                       End Sub, Press(DialogResult.OK), PickFile(other), Press(DialogResult.OK))
                pop.ShowDialog()
                main.Enabled = True
                remembered = WelratorFunc.GetImageFile()
            End Sub)
        Assert.True(IO.File.Exists(IO.Path.Combine(Folder, "logo.png")))
        Assert.Contains("<ImageFile>logo.png</ImageFile>", IO.File.ReadAllText(IO.Path.Combine(Folder, "FormStyle.xml")))
        Assert.Equal(IO.Path.Combine(Folder, "logo.png"), remembered.Replace("\", "/"))
        Assert.Equal(remembered, location)
        Assert.StartsWith("情報: 画像の登録が完了しました。", Shown(3))
    End Sub
End Class
