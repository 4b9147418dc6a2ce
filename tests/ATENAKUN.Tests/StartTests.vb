''' <summary>
''' Checks the first start and the window sizes. The first test confirms the free-edition title and
''' label, a nine-column grid bound to DataTable0, and that AtenaStyle.xml and FormStyle.xml match
''' StandardStyle.xml and OriginalForm.xml, with no messages shown. The second records the minimum,
''' current and maximum size of the main form and of the CSV form.
''' </summary>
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

    ' Mono scales the windows for the fonts here; a window manager holds each to its MinimumSize and MaximumSize.
    <Fact>
    Public Sub WindowsAreScaledWithinTheirSizeLimits()
        Reset()
        Dim sizes As New List(Of Drawing.Size())
        ' Each entry holds the minimum, current and maximum size, in that order.
        Dim measure As Action(Of Form) = Sub(f) sizes.Add({f.MinimumSize, f.Size, f.MaximumSize})
        Run(Sub(main)
                measure(main)
                Answer(Sub(f)
                           measure(f)
                           ' Cancel closes the CSV form once it has been measured, so the click
                           ' below returns.
                           DirectCast(f, CsvForm).btnCansel.PerformClick()
                       End Sub)
                main.btnInput.PerformClick()
            End Sub)
        ' One entry for the main form and one for the CSV form.
        Assert.Equal(2, sizes.Count)
        For Each s As Drawing.Size() In sizes
            Assert.InRange(s(1).Width, s(0).Width, s(2).Width)
            Assert.InRange(s(1).Height, s(0).Height, s(2).Height)
        Next
    End Sub
End Class
