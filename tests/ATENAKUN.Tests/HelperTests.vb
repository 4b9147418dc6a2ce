''' <summary>
''' Calls the static helpers of WelratorFunc and WelratorLicense directly, mostly mapping an input
''' array through Select and comparing it by position with an array of expected results. Only the
''' customer test starts the program, writing Customer.xml beside the exe between its calls.
''' </summary>
Public Class HelperTests
    <Fact>
    Public Sub CheckDate8ReadsItsDateForms()
        ' Slash, eight-digit and six-digit forms come out zero-padded with slashes; the 末 and 上旬
        ' suffixes, 未定 and the empty string stay as written, and a bad month, a missing day or
        ' seven digits give Error.
        Assert.Equal({"2013/08/09", "2013/08/09", "2013/08/09", "2013/08/末", "2013/08/上旬", "未定", "", "Error", "Error", "Error"},
                     {"2013/8/9", "20130809", "130809", "2013/08/末", "2013/8/上旬", "未定", "", "2013/13/01", "2013/08", "1234567"}.Select(AddressOf WelratorFunc.CheckDate8))
    End Sub

    <Fact>
    Public Sub ConvDateGivesTheEraDate()
        Assert.Equal("平成25年08月09日", WelratorFunc.ConvDate("20130809"))
        ' A valid eight-digit date gives the era form; empty input, seven digits and an impossible
        ' month and day all give an empty string.
        Assert.Equal({"", "", ""}, {WelratorFunc.ConvDate(""), WelratorFunc.ConvDate("2013089"), WelratorFunc.ConvDate("20131332")})
    End Sub

    <Fact>
    Public Sub ColumnLettersAndNumbersConvertBothWays()
        ' Letters count in base 26 with no zero digit: 27 is AA, 702 = 26 × 27 is ZZ, and 703 goes
        ' on to AAA; 0 gives an empty string.
        Assert.Equal({"A", "Z", "AA", "AZ", "ZZ", "AAA", ""}, {1, 26, 27, 52, 702, 703, 0}.Select(AddressOf WelratorFunc.ColNumToAlp))
        ' Case is ignored (z is 26); ALL is 1 × 676 + 12 × 26 + 12 = 1000, while empty text, four
        ' letters and a digit all give 0.
        Assert.Equal({1, 26, 27, 703, 1000, 0, 0, 0}, {"A", "z", "AA", "AAA", "ALL", "", "ABCD", "A1"}.Select(AddressOf WelratorFunc.ColAlpToNum))
    End Sub

    <Fact>
    Public Sub TextPartsStopAtTheEnd()
        ' Positions are 1-based as in VB's own Mid, and a start or length past the end is cut
        ' short instead of failing.
        Assert.Equal({"abc", "", "bc", "abc", "ab", "c"}, {WelratorFunc.Left("abc", 5), WelratorFunc.Mid("abc", 5), WelratorFunc.Mid("abc", 2, 5), WelratorFunc.Right("abc", 5), WelratorFunc.Left("abc", 2), WelratorFunc.Mid("abc", 3, 1)})
        Assert.True(WelratorFunc.IsNumeric("1,234.5"))
        Assert.False(WelratorFunc.IsNumeric("abc"))
    End Sub

    <Fact>
    Public Sub AFileNotInUseIsFoundFree()
        Dim file As String = IO.Path.GetTempFileName()
        Assert.Equal(0, WelratorFunc.OpenCheck(file))
        Assert.True(IO.File.Exists(file))
        ' The check left the file in place, and a .bak beside it still gives 0.
        IO.File.WriteAllText(file & ".bak", "")
        Assert.Equal(0, WelratorFunc.OpenCheck(file))
        Using IO.File.OpenRead(file)
            Assert.Equal(1, WelratorFunc.OpenCheck(file))
        End Using
        Assert.Equal(0, WelratorFunc.OpenCheck(String.Empty))
    End Sub

    <Fact>
    Public Sub XmlCheckWantsTheColumnsOfEachFile()
        Dim table As Func(Of String, DataTable) =
            Function(columns)
                Dim t As New DataTable()
                For Each c As String In columns.Split(","c)
                    t.Columns.Add(c)
                Next
                Return t
            End Function
        Dim style As String = "No,Name,Item0,Item1,Item2,Item3,Item4,Item5,Item6,Item7,Item8"
        Dim form As String = "BackColor,TitleColor,Button1Color,Button2Color,Button3Color,Button4Color,Button5Color,Button6Color,Item5,LastInNo,LastInFile,LastOutNo,LastOutFile,ImageFile"
        Dim mail As String = "MailServer,PortNo,MailAddress,Attestation,Account,Password"
        ' Each file name has its own required columns, with the two style files sharing one set
        ' and the two form files another; dropping the last column of a set, or an unknown name,
        ' gives False.
        Assert.True(WelratorFunc.XmlCheck(table(style), "AtenaStyle.xml"))
        Assert.True(WelratorFunc.XmlCheck(table(style), "StandardStyle.xml"))
        Assert.True(WelratorFunc.XmlCheck(table("Code,Name,Count,Term"), "Customer.xml"))
        Assert.True(WelratorFunc.XmlCheck(table(form), "FormStyle.xml"))
        Assert.True(WelratorFunc.XmlCheck(table(form), "OriginalForm.xml"))
        Assert.True(WelratorFunc.XmlCheck(table(mail), "MailStyle.xml"))
        Assert.False(WelratorFunc.XmlCheck(table(style.Replace(",Item8", "")), "AtenaStyle.xml"))
        Assert.False(WelratorFunc.XmlCheck(table("Code,Name,Count"), "Customer.xml"))
        Assert.False(WelratorFunc.XmlCheck(table(form.Replace(",ImageFile", "")), "FormStyle.xml"))
        Assert.False(WelratorFunc.XmlCheck(table(mail.Replace(",Password", "")), "MailStyle.xml"))
        Assert.False(WelratorFunc.XmlCheck(table(style), "Other.xml"))
    End Sub

    <Fact>
    Public Sub CustomerInfoIsRefusedWithoutAGoodFile()
        Reset()
        Dim results As New List(Of String)
        Run(Sub(main)
                Dim code As String = "", name As String = "", limit As String = ""
                Dim count As Integer
                ' Each call gives False and fills name with its reason: no file, then a file
                ' lacking Count and Term, then a complete file read as a time-limited trial.
                results.Add(WelratorFunc.GetCustomerInfo(code, name, count, limit) & " " & name)
                IO.File.WriteAllText(IO.Path.Combine(Folder, "Customer.xml"), "<Customer><Code>1234-5678-90123</Code><Name>x</Name></Customer>")
                results.Add(WelratorFunc.GetCustomerInfo(code, name, count, limit) & " " & name)
                IO.File.WriteAllText(IO.Path.Combine(Folder, "Customer.xml"), "<Customer><Code>1234-5678-90123</Code><Name>x</Name><Count>1</Count><Term>123</Term></Customer>")
                results.Add(WelratorFunc.GetCustomerInfo(code, name, count, limit) & " " & name)
            End Sub)
        Reset()
        Assert.Equal({"False お客様登録ファイルなし", "False お客様登録ファイル形式不正", "False 使用期限付き評価版"}, results)
    End Sub

    <Fact>
    Public Sub CodeCheckRefusesKeysNotIssued()
        Assert.Equal({0, 0, 0}, {"1234-5678-90123", "3501-3055-1735", ""}.Select(AddressOf WelratorLicense.CodeCheck))
    End Sub
End Class
