''' <summary>
''' Prints through PrintPop into the AtenaPreview window and reads back the rows the report was
''' given. Print shows a PrintPop, lets a callback set it up and presses print; Report then takes
''' the one open preview, checks its owner, closes it and returns two columns of each report row.
''' Selected lists the label slots PrintPop marks. The tests cover slot modes, refused choices, the
''' free edition's twelve-label limit and printing only the selected rows.
''' </summary>
Public Class PrintTests
    Private Shared ReadOnly Addresses() As String = {"1,123-4567,東京都,千代田区,,山田,,,", "2,100-0001,大阪府,,,佐藤,,,", "3,２００－０００２,京都府,,,鈴木,,,"}

    ' The rows that the preview window got, each as its 郵便番号 and 宛名１.
    Private Shared Function Report() As String()
        Dim preview As AtenaPreview = Application.OpenForms.OfType(Of AtenaPreview)().Single()
        Assert.IsType(Of MainForm)(preview.Owner) ' so a window manager keeps it above the main window
        Dim rows As DataTable = CType(preview.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataSource.Tables(0)
        preview.Close()
        ' Each row becomes column 0 and column 4 joined by a bar, for example a postal code with
        ' its 〒 mark and the name with its honorific.
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & "|" & r(4).ToString()).ToArray()
    End Function

    ' Shows PrintPop as MainForm creates it, sets it up, presses 印刷開始 and answers the free edition's
    ' notice; a PrintPop that refused to print is then cancelled. Like MainForm, it enables the main
    ' window again after the dialog.
    Private Shared Function Print(ByVal main As MainForm, ByVal setup As Action(Of PrintPop), ParamArray more() As Action(Of Form)) As PrintPop
        Dim pop As New PrintPop(main.dgvMeisai, False, False)
        Answer(Sub(f)
                   setup(pop)
                   pop.btnPrint.PerformClick()
                   If pop.Visible Then pop.btnCansel.PerformClick()
               End Sub, Press(DialogResult.OK))
        ' These are queued after the two answers above, for any dialog that opens later.
        Answer(more)
        pop.ShowDialog()
        main.Enabled = True
        Return pop
    End Function

    Private Shared Function Selected(ByVal pop As PrintPop) As String
        ' PrintPop's default property answers, for slots 1 to 12, whether a slot is marked; the
        ' marked numbers are joined with commas, as in 6,8,10,12.
        Return String.Join(",", Enumerable.Range(1, 12).Where(Function(i) pop(i)))
    End Function

    <Fact>
    Public Sub ThreeAddressesReachThePreviewInTheirSlots()
        Reset()
        Dim rows() As String = Nothing
        Run(Sub(main)
                Fill(main, Addresses)
                Answer(Sub(f)
                           Dim pop As PrintPop = DirectCast(f, PrintPop)
                           pop.cbxKeisyouichi.SelectedItem = "宛名１"
                           pop.cbxKeisyoumei.SelectedItem = "様"
                           pop.cbxImage.Checked = True
                           pop.btnPrint.PerformClick()
                       End Sub, Press(DialogResult.OK))
                main.btnPrint.PerformClick()
                rows = Report()
            End Sub)
        ' The 〒 mark goes only before the half-width codes, and the chosen honorific follows the
        ' name after a full-width space.
        Assert.Equal({"〒123-4567|山田　様", "〒100-0001|佐藤　様", "２００－０００２|鈴木　様"}, rows)
    End Sub

    <Fact>
    Public Sub LabelPositionsFollowTheModeAndTheDirection()
        Reset()
        Run(Sub(main)
                Dim pop As New PrintPop(main.dgvMeisai, False, False)
                pop.Show()
                Assert.Equal("1,2,3,4,5,6,7,8,9,10,11,12", Selected(pop))
                Assert.True(pop.pbxLeftRight.Visible And Not pop.pbxUpDown.Visible)
                ' In the default mode each label button changes the whole set: label 5, left to
                ' right, leaves 2, 4 and 5 to 12, and label 6 then leaves 6, 8, 10 and 12.
                pop.btnLabel5.PerformClick()
                Assert.Equal("2,4,5,6,7,8,9,10,11,12", Selected(pop))
                pop.btnLabel6.PerformClick()
                Assert.Equal("6,8,10,12", Selected(pop))
                pop.rbnUpDown.Checked = True
                Assert.True(pop.pbxUpDown.Visible And Not pop.pbxLeftRight.Visible)
                pop.btnLabel9.PerformClick()
                Assert.Equal("9,10,11,12", Selected(pop))
                ' In the pick-each mode no slot is marked at first and each button toggles its own
                ' slot, so 3, 7, 3 leaves only 7.
                pop.rbnLabel.Checked = True
                Assert.Equal("", Selected(pop))
                pop.btnLabel3.PerformClick()
                pop.btnLabel7.PerformClick()
                pop.btnLabel3.PerformClick()
                Assert.Equal("7", Selected(pop))
                pop.rbnIchi.Checked = True
                Assert.Equal("1,2,3,4,5,6,7,8,9,10,11,12", Selected(pop))
                pop.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongChoicesAreRefused()
        Reset()
        Run(Sub(main)
                Fill(main, Addresses)
                ' Each Print call below is refused, so its PrintPop is cancelled and the message
                ' or colour it left is read afterwards.
                Dim pop As PrintPop = Print(main, Sub(p)
                                                      p.rbnLabel.Checked = True
                                                  End Sub)
                Assert.Equal("ラベルが選択されていません。", pop.lblErrmsg.Text)
                pop = Print(main, Sub(p) p.txtCopy.Text = "x")
                Assert.Equal(Drawing.Color.Magenta, pop.txtCopy.BackColor)
                pop = Print(main, Sub(p) p.txtCopy.Text = "241")
                Assert.Equal("部数の指定が規定値を越えています。", pop.lblErrmsg.Text)
                Assert.Empty(Application.OpenForms.OfType(Of AtenaPreview)())
                Answer(Sub(f) DirectCast(f, PrintPop).btnCansel.PerformClick())
                pop = New PrintPop(main.dgvMeisai, False, False)
                pop.ShowDialog()
                main.Enabled = True
                ' Cancelling PrintPop leaves 9 in RetCd.
                Assert.Equal(9, pop.RetCd)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheFreeEditionPrintsAtMostTwelveLabels()
        Reset()
        Dim rows() As String = Nothing
        Run(Sub(main)
                Fill(main, Addresses)
                Print(main, Sub(p) p.txtCopy.Text = "5")
                rows = Report()
            End Sub)
        ' Five copies of three rows would be fifteen labels, but the free edition stops at twelve,
        ' with each row's copies together, so rows 4 and 5 are the first row's last copy and the
        ' second row's first.
        Assert.Equal(12, rows.Length)
        Assert.Equal("〒123-4567|山田", rows(4))
        Assert.Equal("〒100-0001|佐藤", rows(5))
    End Sub

    <Fact>
    Public Sub TheFirstSheetStartsAtTheFirstChosenLabel()
        Reset()
        Dim rows() As String = Nothing
        Run(Sub(main)
                Fill(main, Addresses)
                Print(main, Sub(p)
                                p.rbnUpDown.Checked = True
                                p.rbnLabel.Checked = True
                                p.btnLabel3.PerformClick()
                                p.btnLabel5.PerformClick()
                            End Sub, Press(DialogResult.OK))
                rows = Report()
            End Sub)
        ' Slots 3 and 5 of the first sheet, then the second sheet from its first slot.
        Assert.Equal({"　|", "　|", "〒123-4567|山田", "　|", "〒100-0001|佐藤"}, rows.Take(5))
        ' The other seven slots of the first sheet are empty (a full-width space with no name),
        ' and the third row starts the second sheet at index 12.
        Assert.Equal(Enumerable.Repeat("　|", 7), rows.Skip(5).Take(7))
        Assert.Equal({"２００－０００２|鈴木"}, rows.Skip(12))
    End Sub

    <Fact>
    Public Sub OnlyTheSelectedRowsArePrintedWhenAsked()
        Reset()
        Dim rows() As String = Nothing
        Run(Sub(main)
                Fill(main, Addresses)
                main.dgvMeisai.ClearSelection()
                main.dgvMeisai.Rows(1).Selected = True
                ' Yes to printing only the selected row, then print in PrintPop, then OK to the
                ' free-edition notice.
                Answer(Press(DialogResult.Yes), Sub(f) DirectCast(f, PrintPop).btnPrint.PerformClick(), Press(DialogResult.OK))
                main.btnPrint.PerformClick()
                rows = Report()
            End Sub)
        Assert.Equal({"〒100-0001|佐藤"}, rows)
    End Sub
End Class
