Public Class WelratorLicense
    ''' <summary>
    ''' Returns 0 when Code matches no key in the list built below, otherwise a count taken from the
    ''' key's first four characters; the list of 23,007 keys is rebuilt on each call.
    ''' </summary>
    Public Shared Function CodeCheck(ByVal Code As String) As Integer
        Try
            Dim res As Integer = 0
            Dim a As ArrayList
            a = New ArrayList
            ' These two fixed entries pass the lookup and, with no matching prefix, fall to Case
            ' Else and yield 1.
            a.Add("0000-0000-0000I")       '改ざん
            a.Add("9999-9999-99999")       '改ざん
            Dim strProductID As String = "3501"
            Dim decStartPoine As Decimal = 305517
            Dim strEndpoint As String = "35A"

            Dim i As Integer = 0
            Dim ProductKey As String
            ' The loop bounds are inclusive, so 0 To 18000 adds 18,001 keys, 0 To 2000 adds 2,001
            ' and 0 To 500 adds 501.
            For i = 0 To 18000
                ' For i = 0 this joins "3501", "305517" and "35A" into a 13-character string; the
                ' start plus offset stays six digits here (at most 323517), so every key in the
                ' block has the same length.
                ProductKey = strProductID & CStr(decStartPoine + i) & strEndpoint
                ProductKey = WelratorFunc.Left(ProductKey, 4) & "-" + WelratorFunc.Mid(ProductKey, 5, 4) & "-" + WelratorFunc.Right(ProductKey, 5)
                a.Add(ProductKey)
            Next

            ' Each later block reuses the same variables with a new prefix, start and suffix, so
            ' all three must be reset together.
            strProductID = "5203"
            decStartPoine = 151569
            strEndpoint = "86C"
            i = 0
            For i = 0 To 2000
                ProductKey = strProductID & CStr(decStartPoine + i) & strEndpoint
                ProductKey = WelratorFunc.Left(ProductKey, 4) & "-" + WelratorFunc.Mid(ProductKey, 5, 4) & "-" + WelratorFunc.Right(ProductKey, 5)
                a.Add(ProductKey)
            Next

            strProductID = "7205"
            decStartPoine = 813971
            strEndpoint = "62E"
            i = 0
            For i = 0 To 2000
                ProductKey = strProductID & CStr(decStartPoine + i) & strEndpoint
                ProductKey = WelratorFunc.Left(ProductKey, 4) & "-" + WelratorFunc.Mid(ProductKey, 5, 4) & "-" + WelratorFunc.Right(ProductKey, 5)
                a.Add(ProductKey)
            Next

            strProductID = "6410"
            decStartPoine = 703090
            strEndpoint = "55J"
            i = 0
            For i = 0 To 500
                ProductKey = strProductID & CStr(decStartPoine + i) & strEndpoint
                ProductKey = WelratorFunc.Left(ProductKey, 4) & "-" + WelratorFunc.Mid(ProductKey, 5, 4) & "-" + WelratorFunc.Right(ProductKey, 5)
                a.Add(ProductKey)
            Next

            strProductID = "88A0"
            decStartPoine = 675319
            strEndpoint = "28Z"
            i = 0
            For i = 0 To 500
                ProductKey = strProductID & CStr(decStartPoine + i) & strEndpoint
                ProductKey = WelratorFunc.Left(ProductKey, 4) & "-" + WelratorFunc.Mid(ProductKey, 5, 4) & "-" + WelratorFunc.Right(ProductKey, 5)
                a.Add(ProductKey)
            Next

            Dim ProductID As String
            ' The match is an exact, case-sensitive string comparison, so a key with lower-case
            ' letters or different spacing returns 0.
            If a.Contains(Code) = False Then
                res = 0
                Return res
            Else
                ProductID = WelratorFunc.Left(Code, 4)
                Select Case ProductID
                    Case "88A0"    'モバイル100
                        res = 100
                    Case "6410"    'ハンディ10
                        res = 10
                    Case "7205"    'ハンディ５
                        res = 5
                    Case "5203"    'ハンディ3
                        res = 3
                    ' Keys from the "3501" block land here and return 1.
                    Case Else
                        res = 1
                End Select
            End If

            Return res
        Catch ex As Exception
            Throw
        End Try

    End Function
End Class
