''' <summary>
''' Opens the version dialog from the main form, records what it shows for the free edition, and
''' tries two wrong license keys. Each error text and the dialog's return code after Cancel are
''' checked, and Customer.xml must not exist afterwards.
''' </summary>
Public Class VersionTests
    <Fact>
    Public Sub TheFreeEditionIsShownAndWrongKeysAreRefused()
        Reset()
        Dim shown() As String = Nothing
        Dim errors As New List(Of String)
        Dim dialog As VerForm = Nothing
        Run(Sub(main)
                Answer(Sub(f)
                           dialog = DirectCast(f, VerForm)
                           shown = {dialog.lblLicense.Text, dialog.lblName.Text, dialog.lblCount.Text, dialog.lblLimit.Text, dialog.lblVersion.Text}
                           ' Double-clicking the license label makes the key boxes visible, which
                           ' is recorded as "True".
                           DoubleClick(dialog.lblLicense)
                           errors.Add(dialog.txtLicensecd1.Visible.ToString())
                           ' A three-character first box gives error code 1, while boxes filled
                           ' with 4, 4 and 5 characters that are still wrong give code 2.
                           dialog.txtLicensecd1.Text = "123"
                           dialog.btnOK.PerformClick()
                           errors.Add(dialog.lblErr.Text)
                           dialog.txtLicensecd1.Text = "1234" : dialog.txtLicensecd2.Text = "5678" : dialog.txtLicensecd3.Text = "90123"
                           dialog.btnOK.PerformClick()
                           errors.Add(dialog.lblErr.Text)
                           dialog.btnCansel.PerformClick()
                       End Sub)
                main.btnVersion.PerformClick()
            End Sub)
        Assert.Equal({"登録はここをダブルクリック！", "無料版（一部制限付き）", "1", "期限はありません", "Ver1.2 2013-11-28"}, shown)
        Assert.Equal({"True", "ライセンスキーに誤りがあります。 - ERROR_CD(1)", "ライセンスキーに誤りがあります。 - ERROR_CD(2)"}, errors)
        ' Cancel leaves 9 as the return code, and no key was accepted, so no customer file is
        ' written.
        Assert.Equal(9, dialog.RetCd)
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "Customer.xml")))
    End Sub
End Class
