Imports System


'=======================================================
'　　共通定数定義クラス　　（Define Const Class）
'========================================================
Public Class WelratorConst

#Region "システム定数定義"
    '=============
    '　構造体　(Structures) "Customer"
    '=============
    Public Structure Customer
        ''' <summary>
        ''' A Visual Basic Structure must declare at least one non-shared field, so this instance
        ''' field is what lets the structure compile while its other members are shared properties
        ''' read through the type name.
        ''' </summary>
        Public Customer_Count As Long
        Public Shared ReadOnly Property Customer_Count0() As Long
            Get
                Return 100
            End Get
        End Property
        Public Shared ReadOnly Property Customer_Name() As String
            Get
                Return "サンプル商事"
            End Get
        End Property
    End Structure
#End Region

#Region "アテナくん　システム定数定義"
    '=============
    '　　定数   (Constants)  
    '=============
    Public Shared ReadOnly Property Version() As String
        Get
            Return "Ver1.2 2013-11-28"
        End Get
    End Property
    ''' <summary>
    ''' GetCustomerInfo hands this string back through its limit argument for one fixed registration
    ''' code, in place of the value it builds from Term; unlike that built value, this one is not
    ''' passed through IsDate.
    ''' </summary>
    Public Shared ReadOnly Property UsedLimit() As String
        Get
            Return "20140930"
        End Get

    End Property
    Public Shared ReadOnly Property BasePath() As String
        Get
            Return "Atenakun"
        End Get
    End Property
    Public Shared ReadOnly Property BasePCnt() As Integer
        Get
            Return 8
        End Get
    End Property

    ''' <summary>
    ''' Where WelratorFunc uses these XML names it joins them to GetBasePath() with a backslash, so
    ''' the files are looked up beside the entry assembly rather than in the working directory.
    ''' </summary>
    Public Shared ReadOnly Property CustomerXml() As String
        Get
            Return "Customer.xml"
        End Get
    End Property
    ''' <summary>
    ''' SystemIniCopy copies this template to FormStyleXml when that file is missing, and XmlCheck
    ''' demands the same fourteen columns of both.
    ''' </summary>
    Public Shared ReadOnly Property OrgFormXml() As String
        Get
            Return "OriginalForm.xml"
        End Get
    End Property
    Public Shared ReadOnly Property FormStyleXml() As String
        Get
            Return "FormStyle.xml"
        End Get
    End Property
    ''' <summary>
    ''' SystemIniCopy copies this file to AtenaStyleXml when the latter is missing, and XmlCheck
    ''' requires the same No, Name and Item0 to Item8 columns of both.
    ''' </summary>
    Public Shared ReadOnly Property StdStyleXml() As String
        Get
            Return "StandardStyle.xml"
        End Get
    End Property

    Public Shared ReadOnly Property AtenaStyleXml() As String
        Get
            Return "AtenaStyle.xml"
        End Get
    End Property
    Public Shared ReadOnly Property MailStyleXml() As String
        Get
            ' XmlCheck selects its required columns by comparing the file name against these exact
            ' strings, so changing a name here also changes which files XmlCheck accepts.
            Return "MailStyle.xml"
        End Get
    End Property
    '最近使用ファイル
    Public Shared ReadOnly Property AtenaRecent() As String
        Get
            Return "AtenaRecent.csv"
        End Get
    End Property

    Public Shared ReadOnly Property DefaultCsv() As String
        Get
            Return "Atena.csv"
        End Get
    End Property
    '画面用定数
    Public Shared ReadOnly Property ImageFile() As String
        Get
            ' GetImageFile falls back to this name when the form style's ImageFile entry is blank
            ' or names no file in the base directory.
            Return "atenadori.jpg"
        End Get
    End Property
    Public Shared ReadOnly Property AddressBook() As String
        Get
            Return "住所録テンプレート.xls"
        End Get
    End Property
    Public Shared ReadOnly Property DefaultAddressBookName() As String
        Get
            Return "住所録.xls"
        End Get
    End Property


    '=============
    '　構造体　(Structures) 
    '=============
#Region "Excel 定数設定"
    '-------------------------
    '　住所録　エクセルレイアウト
    Public Structure ExcelSheet
        ''' <summary>
        ''' Serves the same rule as Customer_Count: a Structure needs a non-shared field even though
        ''' everything else in it is shared.
        ''' </summary>
        Public Error_Avoidance As String
        Public Shared ReadOnly Property L_SHEET01() As String
            Get
                Return "住所録"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_MEISAIP() As Integer
            Get
                Return 2
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_MEISAIS() As Integer
            Get
                Return 30000
            End Get
        End Property
        ''' <summary>
        ''' These are the sheet's column letters in order; ColAlpToNum turns them into 1-based
        ''' numbers, so "A" gives 1 and "I" gives 9.
        ''' </summary>
        Public Shared ReadOnly Property L_S01_NO() As String
            Get
                Return "A"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_YUBIN() As String
            Get
                Return "B"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_ADDR1() As String
            Get
                Return "C"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_ADDR2() As String
            Get
                Return "D"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_ADDR3() As String
            Get
                Return "E"
            End Get
        End Property

        Public Shared ReadOnly Property L_S01_ATENA1() As String
            Get
                Return "F"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_ATENA2() As String
            Get
                Return "G"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_ATENA3() As String
            Get
                Return "H"
            End Get
        End Property
        Public Shared ReadOnly Property L_S01_KANRINO() As String
            Get
                Return "I"
            End Get
        End Property
    End Structure

#End Region

#End Region


End Class
