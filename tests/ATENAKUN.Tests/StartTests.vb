Public Class StartTests
    <Fact>
    Public Sub FirstStartShowsTheFreeEditionAndCopiesTheSettings()
        Reset()
        Run(Sub(main)
                Assert.Equal("『宛名くん』 Simple (Ver1.2 2013-11-28)", main.Text)
                Assert.Equal("無料版（一部制限付き）", main.lblName.Text)
                Assert.Equal(9, main.dgvMeisai.Columns.Count)
                Assert.Same(main.DataTable0, main.dgvMeisai.DataSource)
            End Sub)
        Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(Folder, "StandardStyle.xml")), IO.File.ReadAllText(IO.Path.Combine(Folder, "AtenaStyle.xml")))
        Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(Folder, "OriginalForm.xml")), IO.File.ReadAllText(IO.Path.Combine(Folder, "FormStyle.xml")))
        Assert.Empty(Shown)
    End Sub
End Class
