Partial Public Class PrintPop
    Inherits System.Windows.Forms.Form


#Region " 印刷ボタン選択 "
    ''' <summary>
    ''' 印刷ボタン選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLabel1.Click, btnLabel2.Click, btnLabel3.Click, btnLabel4.Click, btnLabel5.Click, _
                                                                                                  btnLabel6.Click, btnLabel7.Click, btnLabel8.Click, btnLabel9.Click, btnLabel10.Click, btnLabel11.Click, btnLabel12.Click

#If Not DEBUG Then
        ' The Try exists only in builds without DEBUG. In debug builds an exception here goes to
        ' the debugger instead of the message box.
        Try
#End If

        ' btnNm is filled once from the control's Name and then drives all three Select Case
        ' blocks that follow. The position recorded in Pv_SelectNo and the values written later in
        ' this call are therefore chosen from the same string. Changing how a position is
        ' identified means changing every block together, and the Handles list as well.
        Dim btnNm As String
        ' btn is used only to read Name. Colours below are always set through the twelve btnLabel
        ' fields by position, never through btn. The clicked control is painted only because its
        ' own case names its own field.
        Dim btn As Button

        ' DirectCast throws InvalidCastException when the sender is not a Button. In release
        ' builds the Catch below handles it.
        btn = DirectCast(sender, Button)
        ' Both the position number and every branch below are chosen by the control's Name string,
        ' not by the sender reference. If a button's Name differs from the twelve strings here,
        ' Pv_SelectNo is not updated. Toggle mode then does nothing, and both fill modes fall to
        ' Case Else and select every position.
        btnNm = btn.Name

        ' Pv_SelectNo is written before any selection changes, in every mode. This includes a
        ' toggle that turns the clicked label off. So after a matched click it holds the clicked
        ' position, 1 to 12. If the Name matches no case, it keeps its previous value.
        Select Case btnNm
            ' Each case is a whole-string equality test under the project's Option Compare
            ' setting, so a renamed control, or a Name with extra characters, matches nothing
            ' here. Because the test covers the whole string, "btnLabel10", "btnLabel11" and
            ' "btnLabel12" never match the "btnLabel1" case, even though they begin with it.
            Case "btnLabel1"
                ' Numbering is one-based. The same number serves as the index into Me and as the
                ' suffix of the button field, so btnLabel1 pairs with Me(1) and position 1, up to
                ' btnLabel12 with Me(12). No case anywhere in this handler writes index 0.
                Pv_SelectNo = 1
            Case "btnLabel2"
                Pv_SelectNo = 2
            Case "btnLabel3"
                Pv_SelectNo = 3
            Case "btnLabel4"
                Pv_SelectNo = 4
            Case "btnLabel5"
                Pv_SelectNo = 5
            Case "btnLabel6"
                Pv_SelectNo = 6
            Case "btnLabel7"
                Pv_SelectNo = 7
            Case "btnLabel8"
                Pv_SelectNo = 8
            Case "btnLabel9"
                Pv_SelectNo = 9
            Case "btnLabel10"
                Pv_SelectNo = 10
            Case "btnLabel11"
                Pv_SelectNo = 11
            Case "btnLabel12"
                ' This block has no Case Else, so an unmatched Name leaves Pv_SelectNo untouched
                ' rather than resetting it. After such a click, the value that other code reads
                ' names the last matched click, not this one.
                Pv_SelectNo = 12
        End Select

        ' The radio buttons are tested in a fixed order: rbnLabel first, then rbnLeftRight. Any
        ' other state, including neither being checked, goes to the fill-onward branch.
        If rbnLabel.Checked = True Then 'ラジオボタンの選択がラベルの場合

            ' Toggle mode flips only the clicked position and leaves the other eleven as they
            ' were, so single labels can be combined. A later click in either fill mode overwrites
            ' all twelve again. Each flag is set together with its button colour, Yellow for True
            ' and White for False, so the buttons show what Me(n) holds.
            Select Case btnNm
                ' Like the block above, this toggle block has no Case Else, so an unmatched Name
                ' changes no value and no colour in toggle mode, unlike the two fill modes.
                ' Example: with positions 1, 4 and 7 set, a click on 4 leaves only 1 and 7 set,
                ' and button 4 turns White.
                Case "btnLabel1"
                    ' The stored flag, not the button colour, decides which way the toggle goes.
                    If Me(1) = True Then
                        ' Two clicks on the same button in this mode return both the value and the
                        ' colour to where they started, so a single extra click is undone by
                        ' clicking once more.
                        Me(1) = False
                        ' Within this handler the colour is always written in the same branch as
                        ' the value, directly after it. Each toggle therefore leaves the pair for
                        ' that position matching, whatever colour the button had before.
                        btnLabel1.BackColor = Color.White
                    Else
                        ' The Else branch runs whenever Me(1) is not equal to True, whatever it
                        ' held. The first toggle of a position that was not True therefore always
                        ' turns it on and paints it Yellow.
                        Me(1) = True
                        btnLabel1.BackColor = Color.Yellow
                    End If
                ' Each toggle case repeats the same pattern with its own index and its own button
                ' field. When one is edited, the index in the test, the index in both assignments
                ' and the button name must all agree. Otherwise the colour shown belongs to a
                ' different position from the value that changed.
                Case "btnLabel2"
                    ' Toggle mode reads the stored value before writing it, so its result depends
                    ' on the clicks that came before. The two fill modes further down only assign
                    ' and never read any Me value, so their result depends on the clicked position
                    ' alone.
                    If Me(2) = True Then
                        Me(2) = False
                        btnLabel2.BackColor = Color.White
                    Else
                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow
                    End If
                Case "btnLabel3"
                    If Me(3) = True Then
                        Me(3) = False
                        btnLabel3.BackColor = Color.White
                    Else
                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow
                    End If

                Case "btnLabel4"
                    If Me(4) = True Then
                        Me(4) = False
                        btnLabel4.BackColor = Color.White
                    Else
                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow
                    End If
                Case "btnLabel5"
                    If Me(5) = True Then
                        Me(5) = False
                        btnLabel5.BackColor = Color.White
                    Else
                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow
                    End If
                Case "btnLabel6"
                    If Me(6) = True Then
                        Me(6) = False
                        btnLabel6.BackColor = Color.White
                    Else
                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow
                    End If

                ' Positions 7 to 12 follow the same toggle pattern. Each toggle reads only the
                ' value at its own index, so the state of positions 1 to 6 never affects what a
                ' click on 7 does.
                Case "btnLabel7"
                    If Me(7) = True Then
                        Me(7) = False
                        btnLabel7.BackColor = Color.White
                    Else
                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow
                    End If
                Case "btnLabel8"
                    If Me(8) = True Then
                        Me(8) = False
                        btnLabel8.BackColor = Color.White
                    Else
                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow
                    End If
                Case "btnLabel9"
                    If Me(9) = True Then
                        Me(9) = False
                        btnLabel9.BackColor = Color.White
                    Else
                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow
                    End If
                Case "btnLabel10"
                    If Me(10) = True Then
                        Me(10) = False
                        btnLabel10.BackColor = Color.White
                    Else
                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow
                    End If
                ' Worked example in this mode: starting with nothing set, clicks on 11, then 3,
                ' then 11 again leave only position 3 set and only button 3 Yellow. Pv_SelectNo
                ' ends at 11, because it follows the last click, not the remaining selection.
                Case "btnLabel11"
                    If Me(11) = True Then
                        Me(11) = False
                        btnLabel11.BackColor = Color.White
                    Else
                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow
                    End If
                ' Position 12 is the last case, and no index above 12 appears anywhere in this
                ' handler. A thirteenth button would need a case of its own in every Select Case
                ' here and an entry in the Handles list.
                Case "btnLabel12"
                    If Me(12) = True Then
                        Me(12) = False
                        btnLabel12.BackColor = Color.White
                    Else
                        Me(12) = True
                        ' Toggle mode reads and writes no other index. The eleven other buttons
                        ' keep whatever colour earlier clicks gave them, including the colours a
                        ' fill mode set before the radio button was switched.
                        btnLabel12.BackColor = Color.Yellow
                    End If
            End Select
        Else
            ' In this mode odd positions form one column and even positions the other. An even
            ' position n selects the even positions from n to 12 and clears everything else. An
            ' odd position n selects every even position from 2, plus the odd positions from n to
            ' 12. For example, clicking 5 gives 2, 4, 5, 6, 7, 8, 9, 10, 11, 12, and clicking 6
            ' gives 6, 8, 10, 12. Every case writes all twelve positions, so nothing from earlier
            ' clicks survives.
            If rbnLeftRight.Checked = True Then
                ' The column rule is chosen from the same twelve Names as above. Unlike the toggle
                ' block, this block has a Case Else, so every click that reaches it rewrites all
                ' twelve values and all twelve colours, whatever the Name is.
                Select Case btnNm
                    ' Position 1 is the first odd position, so the rule selects all twelve.
                    Case "btnLabel1"
                        ' Each case writes the positions in ascending order, one position at a
                        ' time, value first and colour second. If an assignment throws part way
                        ' through, a release build shows the message and keeps what was already
                        ' written. For example, a failure at position 7 leaves 1 to 6 in the new
                        ' state and 7 to 12 as the previous click left them.
                        Me(1) = True
                        btnLabel1.BackColor = Color.Yellow

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 2 selects only the even column from 2: 2, 4, 6, 8, 10, 12. Every
                    ' odd position is cleared.
                    Case "btnLabel2"
                        ' Six positions end up selected, exactly one column. Fill-onward mode
                        ' selects eleven positions for the same button, because it also keeps the
                        ' odd positions after 2.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 3 selects every even position plus the odd ones from 3, which is
                    ' everything except 1.
                    Case "btnLabel3"
                        ' Eleven positions are selected here. This is the same set that
                        ' fill-onward mode gives for position 2, so in these two modes different
                        ' buttons can produce identical selections.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 4 selects 4, 6, 8, 10, 12. Position 2 is cleared even though it is
                    ' in the same column.
                    Case "btnLabel4"
                        ' Five positions stay selected: (12 - 4) / 2 + 1 = 5. For any even n the
                        ' count is (12 - n) / 2 + 1, which falls from six at n = 2 to one at n =
                        ' 12.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 5 selects 2 and 4, then everything from 5 to 12. Positions 1 and 3
                    ' are cleared.
                    Case "btnLabel5"
                        ' Ten positions are selected: the six even positions plus the odd
                        ' positions 5, 7, 9 and 11. For any odd n the count is 6 + (11 - n) / 2 +
                        ' 1, which gives 12 for n = 1, 10 for n = 5 and 7 for n = 11.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 6 selects 6, 8, 10, 12. Positions 1 to 5 and the odd positions
                    ' after 6 are cleared.
                    Case "btnLabel6"
                        ' Four positions are selected: (12 - 6) / 2 + 1 = 4. A click on 6 right
                        ' after a click on 5 drops 2, 4 and every odd position. Each case writes
                        ' its full fixed set rather than adjusting the previous result.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 7 selects 2, 4, 6, then 7 to 12. Positions 1, 3 and 5 are cleared.
                    Case "btnLabel7"
                        ' Nine positions are selected: 6 + (11 - 7) / 2 + 1 = 9. An odd click
                        ' always keeps the whole even column, so no odd position ever clears an
                        ' even one in this mode.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 8 selects 8, 10, 12 only.
                    Case "btnLabel8"
                        ' Three positions are selected: 8, 10 and 12. Every position below 8 is
                        ' cleared, including the even positions 2, 4 and 6, which an odd click of
                        ' 9 would keep.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 9 selects 2, 4, 6, 8, then 9 to 12. Positions 1, 3, 5 and 7 are
                    ' cleared.
                    Case "btnLabel9"
                        ' Eight positions are selected. Compared with position 7, the only one
                        ' dropped is 7 itself, while every even position stays on.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 10 selects 10 and 12 only.
                    Case "btnLabel10"
                        ' Two positions are selected: (12 - 10) / 2 + 1 = 2. Ten of the twelve
                        ' buttons end up White.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 11 selects 2, 4, 6, 8, 10, 11, 12. Only 1, 3, 5, 7 and 9 are
                    ' cleared.
                    Case "btnLabel11"
                        ' Seven positions are selected, the smallest count any odd click gives in
                        ' this mode. Fill-onward mode gives only 11 and 12 for the same button.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 12 selects only itself. This gives the same result as the
                    ' fill-onward mode, because 12 is last in both orders.
                    Case "btnLabel12"
                        ' Exactly one position remains. All eleven others, odd and even, are
                        ' written False and painted White.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = False
                        btnLabel10.BackColor = Color.White

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' This is reached only when the Name matches none of the twelve strings. It
                    ' selects every position, the same as clicking position 1, while Pv_SelectNo
                    ' keeps its previous value.
                    Case Else
                        ' Twelve positions are selected, the same as a click on position 1. On
                        ' screen, a click from a button whose Name matched no case therefore looks
                        ' exactly like a click on position 1, even though Pv_SelectNo may name
                        ' another position.
                        Me(1) = True
                        btnLabel1.BackColor = Color.Yellow

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                End Select
            Else
                ' Clicking position n selects n through 12 and clears 1 through n - 1. For
                ' example, clicking 9 leaves 9, 10, 11, 12 selected. As in the column mode, each
                ' case writes all twelve positions, so earlier toggles are lost.
                Select Case btnNm
                    ' Position 1 selects all twelve, the same as in the column mode.
                    Case "btnLabel1"
                        ' In this mode the selection is always the contiguous range from n to 12,
                        ' so 13 - n positions end up selected. Here n = 1 gives 13 - 1 = 12, every
                        ' button Yellow.
                        Me(1) = True
                        btnLabel1.BackColor = Color.Yellow

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 2 selects everything except 1. Unlike the column mode, the odd
                    ' positions after 2 are included.
                    Case "btnLabel2"
                        ' 13 - 2 = 11 positions are selected, and position 1 is the only one
                        ' cleared. Column mode gives this same set for position 3, not for
                        ' position 2.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow
                    ' Position 3 selects 3 to 12. Positions 1 and 2 are cleared.
                    Case "btnLabel3"
                        ' 13 - 3 = 10 positions are selected. Moving the click one position later
                        ' always clears exactly one more label at the front of the range.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 4 selects 4 to 12. Positions 1 to 3 are cleared.
                    Case "btnLabel4"
                        ' 13 - 4 = 9 positions are selected. Column mode gives five for the same
                        ' button, because it skips the odd positions after 4.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 5 selects 5 to 12, eight labels in all.
                    Case "btnLabel5"
                        ' Column mode keeps 2 and 4 for this button as well. Here every position
                        ' before 5 is cleared, odd and even alike.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 6 selects the last seven positions, 6 to 12.
                    Case "btnLabel6"
                        ' Compared with a click on 5, the only change is that position 5 is
                        ' cleared. Positions 6 to 12 are written True again even if they were
                        ' already set.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 7 selects 7 to 12, the last six positions.
                    Case "btnLabel7"
                        ' 13 - 7 = 6 positions are selected. Column mode gives nine for the same
                        ' button, because there an odd click keeps the whole even column.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 8 selects 8 to 12, the last five positions.
                    Case "btnLabel8"
                        ' 13 - 8 = 5 positions are selected: 8, 9, 10, 11 and 12. All seven
                        ' positions before 8 are written False.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 9 selects 9 to 12, the last four positions.
                    Case "btnLabel9"
                        ' 13 - 9 = 4 positions are selected. Any earlier toggled combination is
                        ' lost, because all twelve values are written here.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 10 selects 10, 11 and 12.
                    Case "btnLabel10"
                        ' 13 - 10 = 3 positions are selected. Nine buttons end up White.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 11 selects 11 and 12.
                    Case "btnLabel11"
                        ' 13 - 11 = 2 positions are selected. Column mode gives seven for the same
                        ' button, so the two fill modes differ most at this position.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = False
                        btnLabel10.BackColor = Color.White

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' Position 12 selects only itself and clears the other eleven.
                    Case "btnLabel12"
                        ' Exactly one position remains. Among all twelve buttons, this is the only
                        ' one for which both fill modes produce the same selection.
                        Me(1) = False
                        btnLabel1.BackColor = Color.White

                        Me(2) = False
                        btnLabel2.BackColor = Color.White

                        Me(3) = False
                        btnLabel3.BackColor = Color.White

                        Me(4) = False
                        btnLabel4.BackColor = Color.White

                        Me(5) = False
                        btnLabel5.BackColor = Color.White

                        Me(6) = False
                        btnLabel6.BackColor = Color.White

                        Me(7) = False
                        btnLabel7.BackColor = Color.White

                        Me(8) = False
                        btnLabel8.BackColor = Color.White

                        Me(9) = False
                        btnLabel9.BackColor = Color.White

                        Me(10) = False
                        btnLabel10.BackColor = Color.White

                        Me(11) = False
                        btnLabel11.BackColor = Color.White

                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                    ' This is reached only when the Name matches none of the twelve strings. It
                    ' selects every position, the same as clicking position 1, and Pv_SelectNo
                    ' keeps its previous value.
                    Case Else
                        ' As in the column mode, this branch writes all twelve positions True and
                        ' paints them Yellow, so an unmatched Name still produces a full selection
                        ' in this mode.
                        Me(1) = True
                        btnLabel1.BackColor = Color.Yellow

                        Me(2) = True
                        btnLabel2.BackColor = Color.Yellow

                        Me(3) = True
                        btnLabel3.BackColor = Color.Yellow

                        Me(4) = True
                        btnLabel4.BackColor = Color.Yellow

                        Me(5) = True
                        btnLabel5.BackColor = Color.Yellow

                        Me(6) = True
                        btnLabel6.BackColor = Color.Yellow

                        Me(7) = True
                        btnLabel7.BackColor = Color.Yellow

                        Me(8) = True
                        btnLabel8.BackColor = Color.Yellow

                        Me(9) = True
                        btnLabel9.BackColor = Color.Yellow

                        Me(10) = True
                        btnLabel10.BackColor = Color.Yellow

                        Me(11) = True
                        btnLabel11.BackColor = Color.Yellow

                        ' After any case in either fill mode, every button is Yellow exactly where
                        ' its value is True and White where it is False, whatever toggle mode left
                        ' before.
                        Me(12) = True
                        btnLabel12.BackColor = Color.Yellow

                End Select
            End If
        End If

#If Not DEBUG Then
        Catch ex As Exception
            ' Only the exception message is shown. Flags and colours assigned before the exception
            ' stay as they are; nothing is rolled back.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
#End If

    End Sub
#End Region


End Class
