Imports System.Security.Cryptography
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the 215 radical labels LBushu1 to LBushu215 and stores each one in the LBushu array
    ''' at its number minus one, so LBushu(0) is LBushu1 and LBushu(214) is LBushu215. This method
    ''' only creates the labels and fills the array. None of them gets text, a position, an event
    ''' handler or a parent control here. The LBushu array itself is not created here, so it must
    ''' already exist with an upper bound of at least 214 before this runs.
    ''' </summary>
    Private Sub LBushuControl()
        ' Every failure, including a missing or too short LBushu array, ends in the catch below.
        ' The labels and slots filled before the failing line stay as they are, so a failure can
        ' leave the array partly filled.
        Try
            ' Every label is created before any array slot is assigned. Filling a slot from a
            ' field that has not been created yet would store Nothing in it.
            LBushu1 = New Label
            LBushu2 = New Label
            LBushu3 = New Label
            LBushu4 = New Label
            LBushu5 = New Label
            LBushu6 = New Label
            LBushu7 = New Label
            LBushu8 = New Label
            LBushu9 = New Label
            LBushu10 = New Label
            LBushu11 = New Label
            LBushu12 = New Label
            LBushu13 = New Label
            LBushu14 = New Label
            LBushu15 = New Label
            LBushu16 = New Label
            LBushu17 = New Label
            LBushu18 = New Label
            LBushu19 = New Label
            LBushu20 = New Label
            LBushu21 = New Label
            LBushu22 = New Label
            LBushu23 = New Label
            LBushu24 = New Label
            LBushu25 = New Label
            LBushu26 = New Label
            LBushu27 = New Label
            LBushu28 = New Label
            LBushu29 = New Label
            LBushu30 = New Label
            LBushu31 = New Label
            LBushu32 = New Label
            LBushu33 = New Label
            LBushu34 = New Label
            LBushu35 = New Label
            LBushu36 = New Label
            LBushu37 = New Label
            LBushu38 = New Label
            LBushu39 = New Label
            LBushu40 = New Label
            LBushu41 = New Label
            LBushu42 = New Label
            LBushu43 = New Label
            LBushu44 = New Label
            LBushu45 = New Label
            LBushu46 = New Label
            LBushu47 = New Label
            LBushu48 = New Label
            LBushu49 = New Label
            LBushu50 = New Label
            LBushu51 = New Label
            LBushu52 = New Label
            LBushu53 = New Label
            LBushu54 = New Label
            LBushu55 = New Label
            LBushu56 = New Label
            LBushu57 = New Label
            LBushu58 = New Label
            LBushu59 = New Label
            LBushu60 = New Label
            LBushu61 = New Label
            LBushu62 = New Label
            LBushu63 = New Label
            LBushu64 = New Label
            LBushu65 = New Label
            LBushu66 = New Label
            LBushu67 = New Label
            LBushu68 = New Label
            LBushu69 = New Label
            LBushu70 = New Label
            LBushu71 = New Label
            LBushu72 = New Label
            LBushu73 = New Label
            LBushu74 = New Label
            LBushu75 = New Label
            LBushu76 = New Label
            LBushu77 = New Label
            LBushu78 = New Label
            LBushu79 = New Label
            LBushu80 = New Label
            LBushu81 = New Label
            LBushu82 = New Label
            LBushu83 = New Label
            LBushu84 = New Label
            LBushu85 = New Label
            LBushu86 = New Label
            LBushu87 = New Label
            LBushu88 = New Label
            LBushu89 = New Label
            LBushu90 = New Label
            LBushu91 = New Label
            LBushu92 = New Label
            LBushu93 = New Label
            LBushu94 = New Label
            LBushu95 = New Label
            LBushu96 = New Label
            LBushu97 = New Label
            LBushu98 = New Label
            LBushu99 = New Label
            LBushu100 = New Label
            LBushu101 = New Label
            LBushu102 = New Label
            LBushu103 = New Label
            LBushu104 = New Label
            LBushu105 = New Label
            LBushu106 = New Label
            LBushu107 = New Label
            LBushu108 = New Label
            LBushu109 = New Label
            LBushu110 = New Label
            LBushu111 = New Label
            LBushu112 = New Label
            LBushu113 = New Label
            LBushu114 = New Label
            LBushu115 = New Label
            LBushu116 = New Label
            LBushu117 = New Label
            LBushu118 = New Label
            LBushu119 = New Label
            LBushu120 = New Label
            LBushu121 = New Label
            LBushu122 = New Label
            LBushu123 = New Label
            LBushu124 = New Label
            LBushu125 = New Label
            LBushu126 = New Label
            LBushu127 = New Label
            LBushu128 = New Label
            LBushu129 = New Label
            LBushu130 = New Label
            LBushu131 = New Label
            LBushu132 = New Label
            LBushu133 = New Label
            LBushu134 = New Label
            LBushu135 = New Label
            LBushu136 = New Label
            LBushu137 = New Label
            LBushu138 = New Label
            LBushu139 = New Label
            LBushu140 = New Label
            LBushu141 = New Label
            LBushu142 = New Label
            LBushu143 = New Label
            LBushu144 = New Label
            LBushu145 = New Label
            LBushu146 = New Label
            LBushu147 = New Label
            LBushu148 = New Label
            LBushu149 = New Label
            LBushu150 = New Label
            LBushu151 = New Label
            LBushu152 = New Label
            LBushu153 = New Label
            LBushu154 = New Label
            LBushu155 = New Label
            LBushu156 = New Label
            LBushu157 = New Label
            LBushu158 = New Label
            LBushu159 = New Label
            LBushu160 = New Label
            LBushu161 = New Label
            LBushu162 = New Label
            LBushu163 = New Label
            LBushu164 = New Label
            LBushu165 = New Label
            LBushu166 = New Label
            LBushu167 = New Label
            LBushu168 = New Label
            LBushu169 = New Label
            LBushu170 = New Label
            LBushu171 = New Label
            LBushu172 = New Label
            LBushu173 = New Label
            LBushu174 = New Label
            LBushu175 = New Label
            LBushu176 = New Label
            LBushu177 = New Label
            LBushu178 = New Label
            LBushu179 = New Label
            LBushu180 = New Label
            LBushu181 = New Label
            LBushu182 = New Label
            LBushu183 = New Label
            LBushu184 = New Label
            LBushu185 = New Label
            LBushu186 = New Label
            LBushu187 = New Label
            LBushu188 = New Label
            LBushu189 = New Label
            LBushu190 = New Label
            LBushu191 = New Label
            LBushu192 = New Label
            LBushu193 = New Label
            LBushu194 = New Label
            LBushu195 = New Label
            LBushu196 = New Label
            LBushu197 = New Label
            LBushu198 = New Label
            LBushu199 = New Label
            LBushu200 = New Label
            LBushu201 = New Label
            LBushu202 = New Label
            LBushu203 = New Label
            LBushu204 = New Label
            LBushu205 = New Label
            LBushu206 = New Label
            LBushu207 = New Label
            LBushu208 = New Label
            LBushu209 = New Label
            LBushu210 = New Label
            LBushu211 = New Label
            LBushu212 = New Label
            LBushu213 = New Label
            LBushu214 = New Label
            LBushu215 = New Label


            ' The array holds references to the same Label objects as the fields. Anything later
            ' set through LBushu(i) shows on the field LBushu(i + 1), and the reverse.
            LBushu(0) = LBushu1
            LBushu(1) = LBushu2
            LBushu(2) = LBushu3
            LBushu(3) = LBushu4
            LBushu(4) = LBushu5
            LBushu(5) = LBushu6
            LBushu(6) = LBushu7
            LBushu(7) = LBushu8
            LBushu(8) = LBushu9
            LBushu(9) = LBushu10
            LBushu(10) = LBushu11

            LBushu(11) = LBushu12
            LBushu(12) = LBushu13
            LBushu(13) = LBushu14
            LBushu(14) = LBushu15
            LBushu(15) = LBushu16
            LBushu(16) = LBushu17
            LBushu(17) = LBushu18
            LBushu(18) = LBushu19
            LBushu(19) = LBushu20
            LBushu(20) = LBushu21
            LBushu(21) = LBushu22
            ' The slot number here comes from WIN7DICFONTSIZE, not a literal. The pattern
            ' LBushu(i) = LBushu(i + 1) holds only while that constant equals 22. If it has
            ' another value, LBushu23 lands in a different slot, overwriting whichever label that
            ' slot would otherwise hold or being overwritten by it, and index 22 stays empty.
            LBushu(WIN7DICFONTSIZE) = LBushu23
            LBushu(23) = LBushu24
            LBushu(24) = LBushu25
            LBushu(25) = LBushu26
            LBushu(26) = LBushu27
            LBushu(27) = LBushu28
            LBushu(28) = LBushu29
            LBushu(29) = LBushu30

            ' DICFONTSIZE is used as the index, so this keeps the one-off pattern only while it
            ' equals 30. Otherwise LBushu31 collides with another slot and index 30 holds no
            ' label.
            LBushu(DICFONTSIZE) = LBushu31
            LBushu(31) = LBushu32
            LBushu(32) = LBushu33
            LBushu(33) = LBushu34
            LBushu(34) = LBushu35
            LBushu(35) = LBushu36
            LBushu(36) = LBushu37
            LBushu(37) = LBushu38
            LBushu(38) = LBushu39
            LBushu(39) = LBushu40
            LBushu(40) = LBushu41
            LBushu(41) = LBushu42
            ' WIN7MANFONTSIZE stands in for index 42 here. Any value other than 42 leaves slot 42
            ' empty and puts LBushu43 on top of another label's slot, or lets a later line replace
            ' it.
            LBushu(WIN7MANFONTSIZE) = LBushu43
            LBushu(43) = LBushu44
            LBushu(44) = LBushu45
            LBushu(45) = LBushu46
            LBushu(46) = LBushu47
            LBushu(47) = LBushu48
            LBushu(48) = LBushu49
            LBushu(49) = LBushu50

            ' MANFONTSIZE is the index for LBushu51, which fits the sequence only when it is 50.
            ' Changing that constant elsewhere silently reshuffles this array.
            LBushu(MANFONTSIZE) = LBushu51
            LBushu(51) = LBushu52
            LBushu(52) = LBushu53
            LBushu(53) = LBushu54
            LBushu(54) = LBushu55
            LBushu(55) = LBushu56
            LBushu(56) = LBushu57
            LBushu(57) = LBushu58
            LBushu(58) = LBushu59
            LBushu(59) = LBushu60
            LBushu(60) = LBushu61
            LBushu(61) = LBushu62
            LBushu(62) = LBushu63
            LBushu(63) = LBushu64
            LBushu(64) = LBushu65
            LBushu(65) = LBushu66
            LBushu(66) = LBushu67
            LBushu(67) = LBushu68
            LBushu(68) = LBushu69
            LBushu(69) = LBushu70
            LBushu(70) = LBushu71
            LBushu(71) = LBushu72
            LBushu(72) = LBushu73
            LBushu(73) = LBushu74
            LBushu(74) = LBushu75
            LBushu(75) = LBushu76
            LBushu(76) = LBushu77
            LBushu(77) = LBushu78
            LBushu(78) = LBushu79
            LBushu(79) = LBushu80

            ' BY_CHARCOUNT indexes the slot for LBushu81, which matches the sequence only if it
            ' equals 80. Code that walks LBushu by position would then find LBushu81 at 80 and no
            ' gap.
            LBushu(BY_CHARCOUNT) = LBushu81
            LBushu(81) = LBushu82
            LBushu(82) = LBushu83
            LBushu(83) = LBushu84
            LBushu(84) = LBushu85
            LBushu(85) = LBushu86
            LBushu(86) = LBushu87
            LBushu(87) = LBushu88
            LBushu(88) = LBushu89
            LBushu(89) = LBushu90
            LBushu(90) = LBushu91
            LBushu(91) = LBushu92
            LBushu(92) = LBushu93
            LBushu(93) = LBushu94
            LBushu(94) = LBushu95
            LBushu(95) = LBushu96
            LBushu(96) = LBushu97
            LBushu(97) = LBushu98
            LBushu(98) = LBushu99
            LBushu(99) = LBushu100

            ' Indices 100 to 214 are all literals, so the i + 1 pattern here does not depend on
            ' any constant.
            LBushu(100) = LBushu101
            LBushu(101) = LBushu102
            LBushu(102) = LBushu103
            LBushu(103) = LBushu104
            LBushu(104) = LBushu105
            LBushu(105) = LBushu106
            LBushu(106) = LBushu107
            LBushu(107) = LBushu108
            LBushu(108) = LBushu109
            LBushu(109) = LBushu110
            LBushu(110) = LBushu111
            LBushu(111) = LBushu112
            LBushu(112) = LBushu113
            LBushu(113) = LBushu114
            LBushu(114) = LBushu115
            LBushu(115) = LBushu116
            LBushu(116) = LBushu117
            LBushu(117) = LBushu118
            LBushu(118) = LBushu119
            LBushu(119) = LBushu120
            LBushu(120) = LBushu121
            LBushu(121) = LBushu122
            LBushu(122) = LBushu123
            LBushu(123) = LBushu124
            LBushu(124) = LBushu125
            LBushu(125) = LBushu126
            LBushu(126) = LBushu127
            LBushu(127) = LBushu128
            LBushu(128) = LBushu129
            LBushu(129) = LBushu130
            LBushu(130) = LBushu131
            LBushu(131) = LBushu132
            LBushu(132) = LBushu133
            LBushu(133) = LBushu134
            LBushu(134) = LBushu135
            LBushu(135) = LBushu136
            LBushu(136) = LBushu137
            LBushu(137) = LBushu138
            LBushu(138) = LBushu139
            LBushu(139) = LBushu140
            LBushu(140) = LBushu141
            LBushu(141) = LBushu142
            LBushu(142) = LBushu143
            LBushu(143) = LBushu144
            LBushu(144) = LBushu145
            LBushu(145) = LBushu146
            LBushu(146) = LBushu147
            LBushu(147) = LBushu148
            LBushu(148) = LBushu149
            LBushu(149) = LBushu150
            LBushu(150) = LBushu151
            LBushu(151) = LBushu152
            LBushu(152) = LBushu153
            LBushu(153) = LBushu154
            LBushu(154) = LBushu155
            LBushu(155) = LBushu156
            LBushu(156) = LBushu157
            LBushu(157) = LBushu158
            LBushu(158) = LBushu159
            LBushu(159) = LBushu160
            LBushu(160) = LBushu161
            LBushu(161) = LBushu162
            LBushu(162) = LBushu163
            LBushu(163) = LBushu164
            LBushu(164) = LBushu165
            LBushu(165) = LBushu166
            LBushu(166) = LBushu167
            LBushu(167) = LBushu168
            LBushu(168) = LBushu169
            LBushu(169) = LBushu170
            LBushu(170) = LBushu171
            LBushu(171) = LBushu172
            LBushu(172) = LBushu173
            LBushu(173) = LBushu174
            LBushu(174) = LBushu175
            LBushu(175) = LBushu176
            LBushu(176) = LBushu177
            LBushu(177) = LBushu178
            LBushu(178) = LBushu179
            LBushu(179) = LBushu180
            LBushu(180) = LBushu181
            LBushu(181) = LBushu182
            LBushu(182) = LBushu183
            LBushu(183) = LBushu184
            LBushu(184) = LBushu185
            LBushu(185) = LBushu186
            LBushu(186) = LBushu187
            LBushu(187) = LBushu188
            LBushu(188) = LBushu189
            LBushu(189) = LBushu190
            LBushu(190) = LBushu191
            LBushu(191) = LBushu192
            LBushu(192) = LBushu193
            LBushu(193) = LBushu194
            LBushu(194) = LBushu195
            LBushu(195) = LBushu196
            LBushu(196) = LBushu197
            LBushu(197) = LBushu198
            LBushu(198) = LBushu199
            LBushu(199) = LBushu200
            LBushu(200) = LBushu201
            LBushu(201) = LBushu202
            LBushu(202) = LBushu203
            LBushu(203) = LBushu204
            LBushu(204) = LBushu205
            LBushu(205) = LBushu206
            LBushu(206) = LBushu207
            LBushu(207) = LBushu208
            LBushu(208) = LBushu209
            LBushu(209) = LBushu210
            LBushu(210) = LBushu211
            LBushu(211) = LBushu212
            LBushu(212) = LBushu213
            LBushu(213) = LBushu214
            LBushu(214) = LBushu215

        Catch ex As Exception
            ' Only the message text is shown. The exception is not rethrown, so the caller carries
            ' on with whatever labels were set before the failure.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
