' Builds the search-result grid in FlowLayoutPanel1, plus a fixed help label that can be shown in
' the same panel. LBControl throws away the controls from the previous search and fills four
' parallel 60-slot arrays, LL, PB, LB and LHentai, with fresh controls, using one named field per
' slot. LBControlCreate5 empties ListBox3 and the panel, calls LBControl, and then lays out each
' result row as a character cell from LL followed by an information label from LB. Each row takes
' its data from the shared arrays mjUCS, mjLANBENEX and mjMJ at the same index. The row that
' matches strSelectUnicode is highlighted and its index is kept in intLLIndex. LBPCreate instead
' puts a single help label into the panel.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "★MJコントロール生成"
    ''' <summary>
    ''' Recreates the 240 result controls, sixty of each kind, so every search starts from new
    ''' controls instead of restyling old ones. Slot i of LL, PB, LB and LHentai always receives
    ''' field number i+1 of the matching kind: LL(0) is LabelLL1 and LB(59) is LabelC60. Only
    ''' indices 0 to 59 are filled, so callers can use at most sixty rows. The fields are created
    ''' first and stored into the arrays afterwards, so when this returns each field and its array
    ''' slot refer to the same object.
    ''' </summary>
    Private Sub LBControl()
        '***************************************************************************************
        '         機能｜LabelLLコントロールの生成
        '         引数｜なし
        '         戻値｜なし
        '   機能説明｜
        '         特記｜
        '***************************************************************************************
        Try
            ' The controls of the previous call are disposed before new ones take their slots.
            For i As Integer = 0 To 59
                ' The four arrays are filled together further down, so a non-Nothing LL slot is
                ' taken to mean that the PB, LB and LHentai slots at the same index also hold
                ' controls from that earlier call. When LL(i) is Nothing, as before any controls
                ' have been stored, the whole slot is skipped.
                If LL(i) IsNot Nothing Then
                    ' Disposing a Windows Forms control also detaches it from any parent it still
                    ' belongs to and releases its window handle, so cells still sitting in a panel
                    ' disappear from it at this point.
                    LL(i).Dispose()
                    PB(i).Dispose()
                    LB(i).Dispose()
                    LHentai(i).Dispose()
                End If
            Next
            '---文字表示用コントロールラベル
            LabelLL1 = New System.Windows.Forms.Label
            ' The character-cell labels are created bare. Size, font, colours, text and visibility
            ' are all set later by LBControlCreate5, and only for the slots a search actually
            ' uses.
            LabelLL2 = New System.Windows.Forms.Label
            LabelLL3 = New System.Windows.Forms.Label
            LabelLL4 = New System.Windows.Forms.Label
            LabelLL5 = New System.Windows.Forms.Label
            LabelLL6 = New System.Windows.Forms.Label
            LabelLL7 = New System.Windows.Forms.Label
            LabelLL8 = New System.Windows.Forms.Label
            LabelLL9 = New System.Windows.Forms.Label
            LabelLL10 = New System.Windows.Forms.Label
            LabelLL11 = New System.Windows.Forms.Label
            LabelLL12 = New System.Windows.Forms.Label
            LabelLL13 = New System.Windows.Forms.Label
            LabelLL14 = New System.Windows.Forms.Label
            LabelLL15 = New System.Windows.Forms.Label
            LabelLL16 = New System.Windows.Forms.Label
            LabelLL17 = New System.Windows.Forms.Label
            LabelLL18 = New System.Windows.Forms.Label
            LabelLL19 = New System.Windows.Forms.Label
            LabelLL20 = New System.Windows.Forms.Label

            ' The series continues unchanged: field LabelLLn always ends up in LL(n-1), so
            ' LabelLL21 becomes LL(20).
            LabelLL21 = New System.Windows.Forms.Label
            LabelLL22 = New System.Windows.Forms.Label
            LabelLL23 = New System.Windows.Forms.Label
            LabelLL24 = New System.Windows.Forms.Label
            LabelLL25 = New System.Windows.Forms.Label
            LabelLL26 = New System.Windows.Forms.Label
            LabelLL27 = New System.Windows.Forms.Label
            LabelLL28 = New System.Windows.Forms.Label
            LabelLL29 = New System.Windows.Forms.Label
            LabelLL30 = New System.Windows.Forms.Label
            LabelLL31 = New System.Windows.Forms.Label
            LabelLL32 = New System.Windows.Forms.Label
            LabelLL33 = New System.Windows.Forms.Label
            LabelLL34 = New System.Windows.Forms.Label
            LabelLL35 = New System.Windows.Forms.Label
            LabelLL36 = New System.Windows.Forms.Label
            LabelLL37 = New System.Windows.Forms.Label
            LabelLL38 = New System.Windows.Forms.Label
            LabelLL39 = New System.Windows.Forms.Label
            LabelLL40 = New System.Windows.Forms.Label

            ' The last group completes sixty labels, matching the 0-to-59 range of the disposal
            ' loop and the array assignments below.
            LabelLL41 = New System.Windows.Forms.Label
            LabelLL42 = New System.Windows.Forms.Label
            LabelLL43 = New System.Windows.Forms.Label
            LabelLL44 = New System.Windows.Forms.Label
            LabelLL45 = New System.Windows.Forms.Label
            LabelLL46 = New System.Windows.Forms.Label
            LabelLL47 = New System.Windows.Forms.Label
            LabelLL48 = New System.Windows.Forms.Label
            LabelLL49 = New System.Windows.Forms.Label
            LabelLL50 = New System.Windows.Forms.Label
            LabelLL51 = New System.Windows.Forms.Label
            LabelLL52 = New System.Windows.Forms.Label
            LabelLL53 = New System.Windows.Forms.Label
            LabelLL54 = New System.Windows.Forms.Label
            LabelLL55 = New System.Windows.Forms.Label
            LabelLL56 = New System.Windows.Forms.Label
            LabelLL57 = New System.Windows.Forms.Label
            LabelLL58 = New System.Windows.Forms.Label
            LabelLL59 = New System.Windows.Forms.Label
            LabelLL60 = New System.Windows.Forms.Label

            '---MJ画像用コントロールピクチャーボックス
            PictureBox1 = New System.Windows.Forms.PictureBox
            ' The picture boxes are created and stored in PB so that the disposal loop at the top
            ' of the next call finds a control in every PB slot it reaches.
            PictureBox2 = New System.Windows.Forms.PictureBox
            PictureBox3 = New System.Windows.Forms.PictureBox
            PictureBox4 = New System.Windows.Forms.PictureBox
            PictureBox5 = New System.Windows.Forms.PictureBox
            PictureBox6 = New System.Windows.Forms.PictureBox
            PictureBox7 = New System.Windows.Forms.PictureBox
            PictureBox8 = New System.Windows.Forms.PictureBox
            PictureBox9 = New System.Windows.Forms.PictureBox
            PictureBox10 = New System.Windows.Forms.PictureBox
            PictureBox11 = New System.Windows.Forms.PictureBox
            PictureBox12 = New System.Windows.Forms.PictureBox
            PictureBox13 = New System.Windows.Forms.PictureBox
            PictureBox14 = New System.Windows.Forms.PictureBox
            PictureBox15 = New System.Windows.Forms.PictureBox
            PictureBox16 = New System.Windows.Forms.PictureBox
            PictureBox17 = New System.Windows.Forms.PictureBox
            PictureBox18 = New System.Windows.Forms.PictureBox
            PictureBox19 = New System.Windows.Forms.PictureBox
            PictureBox20 = New System.Windows.Forms.PictureBox

            PictureBox21 = New System.Windows.Forms.PictureBox
            PictureBox22 = New System.Windows.Forms.PictureBox
            PictureBox23 = New System.Windows.Forms.PictureBox
            PictureBox24 = New System.Windows.Forms.PictureBox
            PictureBox25 = New System.Windows.Forms.PictureBox
            PictureBox26 = New System.Windows.Forms.PictureBox
            PictureBox27 = New System.Windows.Forms.PictureBox
            PictureBox28 = New System.Windows.Forms.PictureBox
            PictureBox29 = New System.Windows.Forms.PictureBox
            PictureBox30 = New System.Windows.Forms.PictureBox
            PictureBox31 = New System.Windows.Forms.PictureBox
            PictureBox32 = New System.Windows.Forms.PictureBox
            PictureBox33 = New System.Windows.Forms.PictureBox
            PictureBox34 = New System.Windows.Forms.PictureBox
            PictureBox35 = New System.Windows.Forms.PictureBox
            PictureBox36 = New System.Windows.Forms.PictureBox
            PictureBox37 = New System.Windows.Forms.PictureBox
            PictureBox38 = New System.Windows.Forms.PictureBox
            PictureBox39 = New System.Windows.Forms.PictureBox
            PictureBox40 = New System.Windows.Forms.PictureBox

            PictureBox41 = New System.Windows.Forms.PictureBox
            PictureBox42 = New System.Windows.Forms.PictureBox
            PictureBox43 = New System.Windows.Forms.PictureBox
            PictureBox44 = New System.Windows.Forms.PictureBox
            PictureBox45 = New System.Windows.Forms.PictureBox
            PictureBox46 = New System.Windows.Forms.PictureBox
            PictureBox47 = New System.Windows.Forms.PictureBox
            PictureBox48 = New System.Windows.Forms.PictureBox
            PictureBox49 = New System.Windows.Forms.PictureBox
            PictureBox50 = New System.Windows.Forms.PictureBox
            PictureBox51 = New System.Windows.Forms.PictureBox
            PictureBox52 = New System.Windows.Forms.PictureBox
            PictureBox53 = New System.Windows.Forms.PictureBox
            PictureBox54 = New System.Windows.Forms.PictureBox
            PictureBox55 = New System.Windows.Forms.PictureBox
            PictureBox56 = New System.Windows.Forms.PictureBox
            PictureBox57 = New System.Windows.Forms.PictureBox
            PictureBox58 = New System.Windows.Forms.PictureBox
            PictureBox59 = New System.Windows.Forms.PictureBox
            PictureBox60 = New System.Windows.Forms.PictureBox


            '---装飾情報用コントロールラベル
            LabelC1 = New System.Windows.Forms.Label
            ' These labels become LB. LBControlCreate5 sizes each one to 285 by 88 and adds it to
            ' the panel directly after its character cell.
            LabelC2 = New System.Windows.Forms.Label
            LabelC3 = New System.Windows.Forms.Label
            LabelC4 = New System.Windows.Forms.Label
            LabelC5 = New System.Windows.Forms.Label
            LabelC6 = New System.Windows.Forms.Label
            LabelC7 = New System.Windows.Forms.Label
            LabelC8 = New System.Windows.Forms.Label
            LabelC9 = New System.Windows.Forms.Label
            LabelC10 = New System.Windows.Forms.Label
            LabelC11 = New System.Windows.Forms.Label
            LabelC12 = New System.Windows.Forms.Label
            LabelC13 = New System.Windows.Forms.Label
            LabelC14 = New System.Windows.Forms.Label
            LabelC15 = New System.Windows.Forms.Label
            LabelC16 = New System.Windows.Forms.Label
            LabelC17 = New System.Windows.Forms.Label
            LabelC18 = New System.Windows.Forms.Label
            LabelC19 = New System.Windows.Forms.Label
            LabelC20 = New System.Windows.Forms.Label

            LabelC21 = New System.Windows.Forms.Label
            LabelC22 = New System.Windows.Forms.Label
            LabelC23 = New System.Windows.Forms.Label
            LabelC24 = New System.Windows.Forms.Label
            LabelC25 = New System.Windows.Forms.Label
            LabelC26 = New System.Windows.Forms.Label
            LabelC27 = New System.Windows.Forms.Label
            LabelC28 = New System.Windows.Forms.Label
            LabelC29 = New System.Windows.Forms.Label
            LabelC30 = New System.Windows.Forms.Label
            LabelC31 = New System.Windows.Forms.Label
            LabelC32 = New System.Windows.Forms.Label
            LabelC33 = New System.Windows.Forms.Label
            LabelC34 = New System.Windows.Forms.Label
            LabelC35 = New System.Windows.Forms.Label
            LabelC36 = New System.Windows.Forms.Label
            LabelC37 = New System.Windows.Forms.Label
            LabelC38 = New System.Windows.Forms.Label
            LabelC39 = New System.Windows.Forms.Label
            LabelC40 = New System.Windows.Forms.Label

            LabelC41 = New System.Windows.Forms.Label
            LabelC42 = New System.Windows.Forms.Label
            LabelC43 = New System.Windows.Forms.Label
            LabelC44 = New System.Windows.Forms.Label
            LabelC45 = New System.Windows.Forms.Label
            LabelC46 = New System.Windows.Forms.Label
            LabelC47 = New System.Windows.Forms.Label
            LabelC48 = New System.Windows.Forms.Label
            LabelC49 = New System.Windows.Forms.Label
            LabelC50 = New System.Windows.Forms.Label
            LabelC51 = New System.Windows.Forms.Label
            LabelC52 = New System.Windows.Forms.Label
            LabelC53 = New System.Windows.Forms.Label
            LabelC54 = New System.Windows.Forms.Label
            LabelC55 = New System.Windows.Forms.Label
            LabelC56 = New System.Windows.Forms.Label
            LabelC57 = New System.Windows.Forms.Label
            LabelC58 = New System.Windows.Forms.Label
            LabelC59 = New System.Windows.Forms.Label
            LabelC60 = New System.Windows.Forms.Label

            '---変体仮名概説用コントロールラベル
            LabelH1 = New System.Windows.Forms.Label
            ' These labels fill LHentai, whose slots are disposed with the other three arrays on
            ' the next call. All sixty are created even when a search uses fewer rows.
            LabelH2 = New System.Windows.Forms.Label
            LabelH3 = New System.Windows.Forms.Label
            LabelH4 = New System.Windows.Forms.Label
            LabelH5 = New System.Windows.Forms.Label
            LabelH6 = New System.Windows.Forms.Label
            LabelH7 = New System.Windows.Forms.Label
            LabelH8 = New System.Windows.Forms.Label
            LabelH9 = New System.Windows.Forms.Label
            LabelH10 = New System.Windows.Forms.Label
            LabelH11 = New System.Windows.Forms.Label
            LabelH12 = New System.Windows.Forms.Label
            LabelH13 = New System.Windows.Forms.Label
            LabelH14 = New System.Windows.Forms.Label
            LabelH15 = New System.Windows.Forms.Label
            LabelH16 = New System.Windows.Forms.Label
            LabelH17 = New System.Windows.Forms.Label
            LabelH18 = New System.Windows.Forms.Label
            LabelH19 = New System.Windows.Forms.Label
            LabelH20 = New System.Windows.Forms.Label

            LabelH21 = New System.Windows.Forms.Label
            LabelH22 = New System.Windows.Forms.Label
            LabelH23 = New System.Windows.Forms.Label
            LabelH24 = New System.Windows.Forms.Label
            LabelH25 = New System.Windows.Forms.Label
            LabelH26 = New System.Windows.Forms.Label
            LabelH27 = New System.Windows.Forms.Label
            LabelH28 = New System.Windows.Forms.Label
            LabelH29 = New System.Windows.Forms.Label
            LabelH30 = New System.Windows.Forms.Label
            LabelH31 = New System.Windows.Forms.Label
            LabelH32 = New System.Windows.Forms.Label
            LabelH33 = New System.Windows.Forms.Label
            LabelH34 = New System.Windows.Forms.Label
            LabelH35 = New System.Windows.Forms.Label
            LabelH36 = New System.Windows.Forms.Label
            LabelH37 = New System.Windows.Forms.Label
            LabelH38 = New System.Windows.Forms.Label
            LabelH39 = New System.Windows.Forms.Label
            LabelH40 = New System.Windows.Forms.Label

            LabelH41 = New System.Windows.Forms.Label
            LabelH42 = New System.Windows.Forms.Label
            LabelH43 = New System.Windows.Forms.Label
            LabelH44 = New System.Windows.Forms.Label
            LabelH45 = New System.Windows.Forms.Label
            LabelH46 = New System.Windows.Forms.Label
            LabelH47 = New System.Windows.Forms.Label
            LabelH48 = New System.Windows.Forms.Label
            LabelH49 = New System.Windows.Forms.Label
            LabelH50 = New System.Windows.Forms.Label
            LabelH51 = New System.Windows.Forms.Label
            LabelH52 = New System.Windows.Forms.Label
            LabelH53 = New System.Windows.Forms.Label
            LabelH54 = New System.Windows.Forms.Label
            LabelH55 = New System.Windows.Forms.Label
            LabelH56 = New System.Windows.Forms.Label
            LabelH57 = New System.Windows.Forms.Label
            LabelH58 = New System.Windows.Forms.Label
            LabelH59 = New System.Windows.Forms.Label
            LabelH60 = New System.Windows.Forms.Label


            '***************************************************************************************
            '   生成したLabelLLコントロールを配列にセット
            '***************************************************************************************
            Me.LL(0) = Me.LabelLL1
            ' The array slots are overwritten only after every new control exists. After this
            ' point the arrays no longer reach the controls disposed at the start, so the disposal
            ' loop must keep running before these assignments.
            Me.LL(1) = Me.LabelLL2
            Me.LL(2) = Me.LabelLL3
            Me.LL(3) = Me.LabelLL4
            Me.LL(4) = Me.LabelLL5
            Me.LL(5) = Me.LabelLL6
            Me.LL(6) = Me.LabelLL7
            Me.LL(7) = Me.LabelLL8
            Me.LL(8) = Me.LabelLL9
            Me.LL(9) = Me.LabelLL10
            Me.LL(10) = Me.LabelLL11
            Me.LL(11) = Me.LabelLL12
            Me.LL(12) = Me.LabelLL13
            Me.LL(13) = Me.LabelLL14
            Me.LL(14) = Me.LabelLL15
            Me.LL(15) = Me.LabelLL16
            Me.LL(16) = Me.LabelLL17
            Me.LL(17) = Me.LabelLL18
            Me.LL(18) = Me.LabelLL19
            Me.LL(19) = Me.LabelLL20

            Me.LL(20) = Me.LabelLL21
            Me.LL(21) = Me.LabelLL22
            Me.LL(22) = Me.LabelLL23
            Me.LL(23) = Me.LabelLL24
            Me.LL(24) = Me.LabelLL25
            Me.LL(25) = Me.LabelLL26
            Me.LL(26) = Me.LabelLL27
            Me.LL(27) = Me.LabelLL28
            Me.LL(28) = Me.LabelLL29
            Me.LL(29) = Me.LabelLL30
            Me.LL(30) = Me.LabelLL31
            Me.LL(31) = Me.LabelLL32
            Me.LL(32) = Me.LabelLL33
            Me.LL(33) = Me.LabelLL34
            Me.LL(34) = Me.LabelLL35
            Me.LL(35) = Me.LabelLL36
            Me.LL(36) = Me.LabelLL37
            Me.LL(37) = Me.LabelLL38
            Me.LL(38) = Me.LabelLL39
            Me.LL(39) = Me.LabelLL40

            Me.LL(40) = Me.LabelLL41
            Me.LL(41) = Me.LabelLL42
            Me.LL(42) = Me.LabelLL43
            Me.LL(43) = Me.LabelLL44
            Me.LL(44) = Me.LabelLL45
            Me.LL(45) = Me.LabelLL46
            Me.LL(46) = Me.LabelLL47
            Me.LL(47) = Me.LabelLL48
            Me.LL(48) = Me.LabelLL49
            Me.LL(49) = Me.LabelLL50
            Me.LL(50) = Me.LabelLL51
            Me.LL(51) = Me.LabelLL52
            Me.LL(52) = Me.LabelLL53
            Me.LL(53) = Me.LabelLL54
            Me.LL(54) = Me.LabelLL55
            Me.LL(55) = Me.LabelLL56
            Me.LL(56) = Me.LabelLL57
            Me.LL(57) = Me.LabelLL58
            Me.LL(58) = Me.LabelLL59
            Me.LL(59) = Me.LabelLL60


            '***************************************************************************************
            '   生成したピクチャーボックスコントロールを配列にセット
            '***************************************************************************************
            PB(0) = PictureBox1
            ' PB(k) receives PictureBox k+1, so PB(0) is PictureBox1 and PB(59) is PictureBox60.
            ' No index above 59 is filled here.
            PB(1) = PictureBox2
            PB(2) = PictureBox3
            PB(3) = PictureBox4
            PB(4) = PictureBox5
            PB(5) = PictureBox6
            PB(6) = PictureBox7
            PB(7) = PictureBox8
            PB(8) = PictureBox9
            PB(9) = PictureBox10
            PB(10) = PictureBox11
            PB(11) = PictureBox12
            PB(12) = PictureBox13
            PB(13) = PictureBox14
            PB(14) = PictureBox15
            PB(15) = PictureBox16
            PB(16) = PictureBox17
            PB(17) = PictureBox18
            PB(18) = PictureBox19
            PB(19) = PictureBox20
            PB(20) = PictureBox21
            PB(21) = PictureBox22
            PB(22) = PictureBox23
            PB(23) = PictureBox24
            PB(24) = PictureBox25
            PB(25) = PictureBox26
            PB(26) = PictureBox27
            PB(27) = PictureBox28
            PB(28) = PictureBox29
            PB(29) = PictureBox30
            PB(30) = PictureBox31
            PB(31) = PictureBox32
            PB(32) = PictureBox33
            PB(33) = PictureBox34
            PB(34) = PictureBox35
            PB(35) = PictureBox36
            PB(36) = PictureBox37
            PB(37) = PictureBox38
            PB(38) = PictureBox39
            PB(39) = PictureBox40

            PB(40) = PictureBox41
            PB(41) = PictureBox42
            PB(42) = PictureBox43
            PB(43) = PictureBox44
            PB(44) = PictureBox45
            PB(45) = PictureBox46
            PB(46) = PictureBox47
            PB(47) = PictureBox48
            PB(48) = PictureBox49
            PB(49) = PictureBox50
            PB(50) = PictureBox51
            PB(51) = PictureBox52
            PB(52) = PictureBox53
            PB(53) = PictureBox54
            PB(54) = PictureBox55
            PB(55) = PictureBox56
            PB(56) = PictureBox57
            PB(57) = PictureBox58
            PB(58) = PictureBox59
            PB(59) = PictureBox60


            '***************************************************************************************
            '   生成した装飾情報コントロールを配列にセット
            '***************************************************************************************
            LB(0) = LabelC1
            ' LB pairs with LL by index: LB(i) is the information label for the character in
            ' LL(i). LBControlCreate5 relies on this pairing when it names them LabelLL(i+1) and
            ' xLabelC(i+1) and adds them one after the other.
            LB(1) = LabelC2
            LB(2) = LabelC3
            LB(3) = LabelC4
            LB(4) = LabelC5
            LB(5) = LabelC6
            LB(6) = LabelC7
            LB(7) = LabelC8
            LB(8) = LabelC9
            LB(9) = LabelC10
            LB(10) = LabelC11
            LB(11) = LabelC12
            LB(12) = LabelC13
            LB(13) = LabelC14
            LB(14) = LabelC15
            LB(15) = LabelC16
            LB(16) = LabelC17
            LB(17) = LabelC18
            LB(18) = LabelC19
            LB(19) = LabelC20

            LB(20) = LabelC21
            LB(21) = LabelC22
            LB(22) = LabelC23
            LB(23) = LabelC24
            LB(24) = LabelC25
            LB(25) = LabelC26
            LB(26) = LabelC27
            LB(27) = LabelC28
            LB(28) = LabelC29
            LB(29) = LabelC30
            LB(30) = LabelC31
            LB(31) = LabelC32
            LB(32) = LabelC33
            LB(33) = LabelC34
            LB(34) = LabelC35
            LB(35) = LabelC36
            LB(36) = LabelC37
            LB(37) = LabelC38
            LB(38) = LabelC39
            LB(39) = LabelC40

            LB(40) = LabelC41
            LB(41) = LabelC42
            LB(42) = LabelC43
            LB(43) = LabelC44
            LB(44) = LabelC45
            LB(45) = LabelC46
            LB(46) = LabelC47
            LB(47) = LabelC48
            LB(48) = LabelC49
            LB(49) = LabelC50
            LB(50) = LabelC51
            LB(51) = LabelC52
            LB(52) = LabelC53
            LB(53) = LabelC54
            LB(54) = LabelC55
            LB(55) = LabelC56
            LB(56) = LabelC57
            LB(57) = LabelC58
            LB(58) = LabelC59
            LB(59) = LabelC60


            '***************************************************************************************
            '   生成した変体仮名コントロールを配列にセット
            '***************************************************************************************
            LHentai(0) = LabelH1
            ' LHentai is the fourth parallel array. After these lines all four arrays hold sixty
            ' new controls each, and none of them has yet been added to the form or to a panel.
            LHentai(1) = LabelH2
            LHentai(2) = LabelH3
            LHentai(3) = LabelH4
            LHentai(4) = LabelH5
            LHentai(5) = LabelH6
            LHentai(6) = LabelH7
            LHentai(7) = LabelH8
            LHentai(8) = LabelH9
            LHentai(9) = LabelH10
            LHentai(10) = LabelH11
            LHentai(11) = LabelH12
            LHentai(12) = LabelH13
            LHentai(13) = LabelH14
            LHentai(14) = LabelH15
            LHentai(15) = LabelH16
            LHentai(16) = LabelH17
            LHentai(17) = LabelH18
            LHentai(18) = LabelH19
            LHentai(19) = LabelH20

            LHentai(20) = LabelH21
            LHentai(21) = LabelH22
            LHentai(22) = LabelH23
            LHentai(23) = LabelH24
            LHentai(24) = LabelH25
            LHentai(25) = LabelH26
            LHentai(26) = LabelH27
            LHentai(27) = LabelH28
            LHentai(28) = LabelH29
            LHentai(29) = LabelH30
            LHentai(30) = LabelH31
            LHentai(31) = LabelH32
            LHentai(32) = LabelH33
            LHentai(33) = LabelH34
            LHentai(34) = LabelH35
            LHentai(35) = LabelH36
            LHentai(36) = LabelH37
            LHentai(37) = LabelH38
            LHentai(38) = LabelH39
            LHentai(39) = LabelH40

            LHentai(40) = LabelH41
            LHentai(41) = LabelH42
            LHentai(42) = LabelH43
            LHentai(43) = LabelH44
            LHentai(44) = LabelH45
            LHentai(45) = LabelH46
            LHentai(46) = LabelH47
            LHentai(47) = LabelH48
            LHentai(48) = LabelH49
            LHentai(49) = LabelH50
            LHentai(50) = LabelH51
            LHentai(51) = LabelH52
            LHentai(52) = LabelH53
            LHentai(53) = LabelH54
            LHentai(54) = LabelH55
            LHentai(55) = LabelH56
            LHentai(56) = LabelH57
            LHentai(57) = LabelH58
            LHentai(58) = LabelH59
            LHentai(59) = LabelH60

        Catch ex As Exception
            ' The exception is shown but not rethrown. LBControlCreate5 therefore goes on after
            ' its call to LBControl even if some slots were not replaced.
            MessageBox.Show(ex.Message)
        End Try ''エラー処理終了
    End Sub

    '---プロセス操作説明コントロール
    Private Sub LBPCreate()
        '***************************************************************************************
        '         機能｜LabelProcess1コントロールの生成
        '         引数｜なし
        '         戻値｜なし
        '   機能説明｜
        '         特記｜
        '***************************************************************************************
        Try
            ' A one-element local array holds the label, and the With block below works through
            ' LBP(0). After this method the label is reachable only through the LabelProcess1
            ' field and the panel's Controls collection.
            Dim LBP(0) As Label

            ' A new label is made on every call, and this method does not clear FlowLayoutPanel1.
            ' Repeated calls without a clear in between therefore add more help labels.
            LabelProcess1 = New System.Windows.Forms.Label     '説明テキストレベル1操作

            LBP(0) = LabelProcess1

            ' Layout of the form is suspended while the label is configured. The matching
            ' ResumeLayout and PerformLayout come after the label has been added.
            Me.SuspendLayout()     '//ラベル生成処理-------------------------------------------------------------------------------

            With LBP(0)
                .Name = "LabelProcess1"
                ' A fixed 382 by 430 box with AutoSize turned off. Long help lines wrap inside the
                ' label instead of widening it, and any text beyond the box is clipped.
                .Size = New System.Drawing.Size(382, 430)
                .TextAlign = System.Drawing.ContentAlignment.TopLeft
                ' The panel's background colour is copied once, at creation. A later change to the
                ' panel colour does not carry over to this label.
                .BackColor = Me.FlowLayoutPanel1.BackColor
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                .AutoSize = False
                ' SFONT is the font family for the help text. It is separate from MJFont, which
                ' LBControlCreate5 uses for the result characters.
                .Font = New System.Drawing.Font(SFONT, 9, System.Drawing.FontStyle.Regular)
                .ForeColor = System.Drawing.Color.Green
                ' The text is one fixed string built from lines joined with vbNewLine. It begins
                ' with an empty line, and a double vbNewLine leaves a blank line between sections.
                .Text = vbNewLine & "■ 操作手順 (文字検索) --- 左ペイン" & vbNewLine & _
                    "  1. 文字を入力します。" & vbNewLine & _
                    "  2. 検索対象となる文字の直後にカーソルを置きます。" & vbNewLine & _
                    "  3. [検索]ボタンをクリック、又は[F12]キーを押下します。" & vbNewLine & vbNewLine & _
                    "■ 操作手順 (辞書検索) --- 右ペイン" & vbNewLine & _
                    " ・[部首]・[総画数]・[読み]を入力します。(いずれかでも可)" & vbNewLine & _
                    " ・[辞書検索]ボタンをクリックします。" & vbNewLine & _
                    " ・辞書検索結果から目的の文字をクリックします。 " & vbNewLine & vbNewLine & _
                    "■ 文字のコピー --- 左ペイン" & vbNewLine & _
                    " ・検索結果文字をダブルクリックします。" & vbNewLine & _
                    " ・検索結果文字を右クリックしたメニューの[コピー]を選択します。" & vbNewLine & vbNewLine & _
                    "■ フォント --- Readme.txt 参照" & vbNewLine & _
                    " ・DWPI明朝フォント" & vbNewLine & _
                    " ・「DWPI明朝追加文字属性辞書（暫定版）」" & vbNewLine & _
                    "　  https://www.digitalwidearea.org/dwpi_mincho" & vbNewLine & vbNewLine & _
                    "※ 本アプリケーションは、IPAの下記の著作物を利用しています。" & vbNewLine & _
                    " ・「MJ文字情報一覧表 Ver.006.02」" & vbNewLine & _
                    " ・「MJ文字情報一覧表 変体仮名編 Ver.002.01」" & vbNewLine & _
                    "　　https://moji.or.jp/mojikiban/mjlist/"

                ' The label keeps the default cursor and has no context menu or handlers set here,
                ' so it acts only as a display area.
                .Cursor = System.Windows.Forms.Cursors.Default
                .Enabled = True
                ' Adding the label inside the With block places it after any controls already in
                ' FlowLayoutPanel1.
                Me.FlowLayoutPanel1.Controls.Add(LBP(0))
            End With
            ' ResumeLayout(False) turns layout back on without running it. The explicit
            ' PerformLayout then lays the form out once, with the new label in place.
            Me.ResumeLayout(False)
            Me.PerformLayout()     'レイアウト処理の終了

        Catch ex As Exception
            ' Errors are only shown in a message box, so the caller cannot tell whether the help
            ' label was added.
            MessageBox.Show(ex.Message)
        End Try ''エラー処理終了
    End Sub

    ''' <summary>
    ''' MJ文字の個々のコントロールを作成する：表示用
    ''' </summary>
    ''' <param name="intControlCount"></param>
    Private Sub LBControlCreate5(ByVal intControlCount As Integer)
        ' intControlCount is the number of result rows to show and must be 0 to 60, the number of
        ' cells LBControl fills. It also indexes mjUCS, mjLANBENEX and mjMJ, which must hold at least
        ' that many entries. At 0 both loops are skipped, leaving ListBox3 and the panel empty.
        ' Above 60 the loop reaches slots LBControl never fills, and the catch shows the error.
        Try
            ' strMJStr is reset inside the loop before each use, so no text carries over from one
            ' cell to the next.
            Dim strMJStr As String

            ' ListBox3 is emptied at the start of every redraw, including when intControlCount is
            ' 0.
            Me.ListBox3.Items.Clear()
            ' Clear removes the old cells from the panel without disposing them, and LBControl,
            ' called next, disposes them through the arrays. Both steps must happen before the new
            ' cells are added. A help label placed by LBPCreate is removed here as well.
            Me.FlowLayoutPanel1.Controls.Clear()
            ' After this call LL, LB, PB and LHentai hold fresh, unstyled controls, so the loop
            ' below must set every property the cells need.
            LBControl()     ''MJコントロールの生成

            ' Form layout stays suspended for the whole rebuild. It is resumed only after every
            ' row has been added and made visible.
            Me.SuspendLayout()     '//ラベル生成処理-------------------------------------------------------------------------------

            '---ラベルコントロール変数に検索結果開始分を代入
            For i As Integer = 0 To intControlCount - 1

                '***************************************************************************************
                ' 1.MJコントロールの生成 MJ文字のコントロール生成
                '***************************************************************************************
                LL(i).Name = "LabelLL" & Convert.ToString(i + 1)             '//コントロール名-------------------------------------
                ' Each character cell is a fixed 88 by 88 square with zero margin, so it sits
                ' flush against its information label in the panel's flow order.
                LL(i).Size = New System.Drawing.Size(88, 88)                 '//幅と高さ-------------------------------------------
                LL(i).Margin = New Padding(0, 0, 0, 0)                       '//マージン------------------------------------
                ' Centring the text places the single character in the middle of its square.
                LL(i).TextAlign = System.Drawing.ContentAlignment.MiddleCenter     '//テキスト配置-------------------------------------------
                '//検索ヒットのバック色-------------------------------------------
                If mjUCS(i) = "U+" & strSelectUnicode Or mjLANBENEX(i) = strSelectUnicode Then    '//検索ヒットのバック色-------------------------------------------
                    ' mjUCS entries carry a "U+" prefix and mjLANBENEX entries do not, so
                    ' strSelectUnicode is compared with the prefix added for UCS and bare for LANBENEX.
                    ' For example, with strSelectUnicode "4E00", a row whose mjUCS is "U+4E00" is
                    ' highlighted. VB Or evaluates both comparisons.
                    LL(i).BackColor = System.Drawing.Color.Yellow                    '
                    '
                    BushuSoukakuSearch5MJ(mjMJ(i))          '総画数と部首を求める

                    ' intLLIndex is overwritten at each match, so when several rows match, the
                    ' last one wins. For example, if rows 3 and 7 both match, it ends as 7. If no
                    ' row matches, it keeps the value it had before this call.
                    ' BushuSoukakuSearch5MJ also runs once for each matching row, with that row's
                    ' mjMJ entry.
                    intLLIndex = i                              ''ヒットした段落位置を記録する
                Else
                    ' Rows that do not match take the panel colour, so only the matching cell
                    ' stands out in yellow.
                    LL(i).BackColor = Me.FlowLayoutPanel1.BackColor          '//背景色-----------------------------------------------------------
                End If
                '
                LL(i).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle   '//枠線-------------------------------------------
                ' AutoSize stays off so the 88 by 88 size holds whatever the width of the glyph.
                LL(i).AutoSize = False                                       '//自動サイズ調整-----------------------------------------------
                ' Only the character cells get ContextMenuStrip2; the information labels below are
                ' given no context menu.
                LL(i).ContextMenuStrip = Me.ContextMenuStrip2                '//コンテキストメニュー-----------------------------------------
                LL(i).Cursor = System.Windows.Forms.Cursors.Default          '//マウスカーソル-----------------------------------------------
                LL(i).Enabled = True                                         '//操作有効化---------------------------------------------------
                ' Cells start hidden and are shown only by the second loop, after every row has
                ' been built and added.
                LL(i).Visible = False                                        '//表示状態-----------------------------------------------------
                ' A new Font is created for each cell from MJFont at intPoint points. Changing
                ' either field before a search changes the font and size of every cell in that
                ' search.
                LL(i).Font = New System.Drawing.Font(MJFont, intPoint, System.Drawing.FontStyle.Regular)    '//フォント--------------
                LL(i).ForeColor = System.Drawing.Color.Blue      '文字色

                strMJStr = ""  'MJ文字を生成するUnicode文字列
                Dim strCode As String = ""

                ' The UCS code takes priority over the LANBENEX code. VB treats Nothing as equal to "",
                ' so a Nothing entry falls through to the LANBENEX branch. Substring(2) strips the "U+"
                ' prefix, turning "U+4E00" into "4E00", and needs at least two characters in the
                ' entry. When both entries are empty, strCode stays "" when it reaches
                ' UnicodeToString.
                If mjUCS(i) <> "" Then     '//文字情報を取得する-------------------------------------------
                    strCode = mjUCS(i).Substring(2)         ''文字のunicode情報(U+XXXXXXXX)からunicodeのみを取り出す
                Else
                    If mjLANBENEX(i) <> "" Then
                        strCode = mjLANBENEX(i)         ''LANBENEX
                    End If
                End If
                ' UnicodeToString receives the bare code without the U+ prefix, and its result
                ' becomes the cell's text unchanged.
                strMJStr = UnicodeToString(strCode)
                LL(i).Text = strMJStr

                ' The cell is added before its information label, so the panel's child order
                ' alternates cell, label, cell, label. For row 0 that is LabelLL1 followed by
                ' xLabelC1.
                Me.FlowLayoutPanel1.Controls.Add(LL(i))     '//ラベル生成処理-------------------------------------------------------------------------------

                '***************************************************************************************
                ' 2.装飾情報文字の生成    装飾情報のコントロール生成
                '***************************************************************************************
                LB(i).Name = "xLabelC" & Convert.ToString(i + 1)                    '//コントロール名-------------------------------------
                ' A height of 88 keeps the information label the same height as its 88 by 88
                ' character cell. Together they take 373 pixels of width.
                LB(i).Size = New System.Drawing.Size(285, 88)                  '//幅と高さ-------------------------------------------
                LB(i).Margin = New Padding(0, 0, 0, 0)                  '//マージン------------------------------------
                LB(i).TextAlign = System.Drawing.ContentAlignment.TopLeft        '//テキスト配置-------------------------------------------
                ' Information labels keep the panel colour even in the matching row; only the
                ' character cell is highlighted.
                LB(i).BackColor = Me.FlowLayoutPanel1.BackColor                  '//背景色-----------------------------------------------------------
                LB(i).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle    '//枠線-------------------------------------------
                LB(i).AutoSize = False                                         '//自動サイズ調整-----------------------------------------------
                LB(i).Cursor = System.Windows.Forms.Cursors.Default            '//マウスカーソル-----------------------------------------------
                LB(i).Enabled = True                                           '//操作有効化---------------------------------------------------
                ' Hidden for the same reason as the cell; the visibility loop below shows both
                ' together.
                LB(i).Visible = False                                          '//表示状態-----------------------------------------------------

                '***************************************************
                ''概説の生成
                '***************************************************
                ExplainExpression5(i)
                '
                ''コントロールの追加
                Me.FlowLayoutPanel1.Controls.Add(LB(i))     '//ラベル生成処理-------------------------------------------------------------------------------

            Next
            '***************************************************************************************
            '   検索数の分だけ表示を行う
            '***************************************************************************************
            For i As Integer = 0 To intControlCount - 1
                ' Rows are shown only after all of them are in the panel, so a half-built grid is
                ' never visible. If an exception occurs in the first loop, this loop is skipped
                ' and the rows added so far stay hidden.
                LL(i).Visible = True
                LB(i).Visible = True
            Next

            ' Each row is 88 pixels high, so if every row takes its own line, 10 rows already need
            ' 880 pixels. AutoScroll lets the panel scroll when the rows do not fit.
            Me.FlowLayoutPanel1.AutoScroll = True     '//自動スクロール---------------------------------------------------------------
            ' Layout resumes without an immediate pass, and PerformLayout then places all rows at
            ' once.
            Me.ResumeLayout(False)
            Me.PerformLayout()     '//ラベル書式の終了--------------------------------------------------------------------------

        Catch ex As Exception
            ' The error is only displayed. Controls that were hidden or only partly styled when
            ' the exception occurred are left as they were, and form layout stays suspended.
            MessageBox.Show(ex.Message)
        End Try ''エラー処理終了

    End Sub

#End Region

End Class
