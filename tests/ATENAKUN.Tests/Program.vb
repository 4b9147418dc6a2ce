Imports System.Threading

''' <summary>
''' Starts the program as it starts itself (its exe's Main, so that GetBasePath finds the exe's
''' folder), runs a test's steps once the main window is up, then closes it. Every dialog that opens
''' on the way is answered by the next answer queued with Answer; its text is kept in Shown.
''' </summary>
Friend Module Program
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Public ReadOnly Shown As New List(Of String)
    Public ReadOnly ThreeAddresses() As String = {"1,123-4567,東京都,千代田区,,山田,,,", "2,100-0001,大阪府,北区,,佐藤,花子,,備考", "3,600-0001,京都府,,,鈴木,,,"}
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Seen As New HashSet(Of Form)

    ''' <summary>Removes what earlier starts left beside the exe, so the next start is a first start.</summary>
    Public Sub Reset()
        For Each name As String In {"AtenaStyle.xml", "AtenaStyle.xml.bak", "FormStyle.xml", "AtenaRecent.csv", "Customer.xml"}
            IO.File.Delete(IO.Path.Combine(Folder, name))
        Next
    End Sub

    Public Sub Answer(ParamArray answers() As Action(Of Form))
        For Each a As Action(Of Form) In answers
            Program.Answers.Enqueue(a)
        Next
    End Sub

    ''' <summary>An answer that closes a message box with the given button.</summary>
    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' An answer that fills in CsvForm with a style (its place in the list), a file and the header
    ''' flag, then presses OK; a CsvForm that refused them is then cancelled.
    ''' </summary>
    Public Function ChooseFile(ByVal file As String, Optional ByVal header As Boolean = True, Optional ByVal style As Integer = 1) As Action(Of Form)
        Return Sub(f)
                   Dim csv As CsvForm = DirectCast(f, CsvForm)
                   csv.cmbStyleSelect.SelectedIndex = style
                   csv.txtFileName.Text = file
                   csv.cbxTitleflg.Checked = header
                   csv.btnOK.PerformClick()
                   If csv.Visible Then csv.btnCansel.PerformClick()
               End Sub
    End Function

    ''' <summary>An answer that picks a file in an open or save dialog.</summary>
    Public Function PickFile(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                   Dim dialog As Object = f.GetType().GetField("owner", flags).GetValue(f)
                   DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = file
                   DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The grid's data rows as lines of tab-separated cells, the No column first.</summary>
    Public Function Rows(ByVal main As MainForm) As String()
        Return main.DataTable0.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(vbTab, r.ItemArray)).ToArray()
    End Function

    ''' <summary>Raises KeyDown on a control, as a key press that reaches it does.</summary>
    Public Sub Key(ByVal target As Control, ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>Raises DoubleClick on a control, as a double click on it does.</summary>
    Public Sub DoubleClick(ByVal target As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Fills the empty grid as a user does: a CSV of these lines imported with the standard style.</summary>
    Public Sub Fill(ByVal main As MainForm, ParamArray lines() As String)
        Dim csv As String = IO.Path.Combine(Folder, "fill.csv")
        WriteCsv(csv, lines)
        Answer(ChooseFile(csv, header:=False))
        main.btnInput.PerformClick()
    End Sub

    Public Sub WriteCsv(ByVal file As String, ParamArray lines() As String)
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, Text.Encoding.GetEncoding(932))
    End Sub

    Public Sub Run(ByVal steps As Action(Of MainForm))
        Dim failure As Exception = Nothing
        Shown.Clear() : Handled.Clear() : Seen.Clear()
        Dim ui As New Thread(
            Sub()
                Dim dialogs As New System.Windows.Forms.Timer With {.Interval = 50}
                Dim start As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler dialogs.Tick, Sub() AnswerDialogs()
                AddHandler start.Tick,
                    Sub()
                        Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().FirstOrDefault()
                        ' A dialog that Load opens leaves the window disabled until it is answered.
                        If main Is Nothing OrElse Not main.Visible OrElse Not main.Enabled Then Return
                        start.Stop()
                        Try
                            steps(main)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        If Not main.IsDisposed Then main.Close()
                    End Sub
                dialogs.Start() : start.Start()
                Try
                    AppDomain.CurrentDomain.ExecuteAssembly(IO.Path.Combine(Folder, "ATENAKUN.exe"))
                Catch ex As Exception
                    failure = ex
                End Try
                dialogs.Stop() : start.Stop()
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Dim closed As Boolean = ui.Join(30000)
        Answers.Clear()
        If Not closed Then
            ui.Abort()
            Throw New TimeoutException("The program did not close. Dialogs: " & String.Join(" / ", Shown), failure)
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " Dialogs: " & String.Join(" / ", Shown), failure)
    End Sub

    ' The newest dialog is answered first, one tick after it is seen, so that its Shown has run.
    Private Sub AnswerDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
            If TypeOf f Is MainForm OrElse Not f.Visible OrElse Not f.Modal OrElse Handled.Contains(f) Then Continue For
            If Seen.Add(f) Then Return
            Handled.Add(f)
            Dim text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Shown.Add(f.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(f))))
            If Answers.Count = 0 Then
                Shown.Add("(not answered)")
                f.DialogResult = DialogResult.Cancel
            Else
                ' Run from the message loop, not inside this tick, so that a dialog that the answer
                ' opens is answered too.
                Dim reply As Action(Of Form) = Answers.Dequeue()
                f.BeginInvoke(New Action(Sub() reply(f)))
            End If
            Return
        Next
    End Sub
End Module
