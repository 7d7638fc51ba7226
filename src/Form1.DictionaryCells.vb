Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Builds 120 picture boxes and 120 labels. Each one is kept in its own numbered field and also
    ''' placed in an array, so item n can be reached by index n - 1. Only the objects are created
    ''' here. No position, size, text, image, parent or event handler is set, so nothing becomes
    ''' visible through this method alone. Each call makes fresh instances and overwrites both the
    ''' fields and any array slots that were filled before.
    ''' </summary>
    Private Sub LBBushuYomiControl()
        ' Everything sits in one Try, so the first exception stops every later step. The picture
        ' boxes are finished before the labels start. An error in the picture part therefore
        ' leaves every label field and label slot as it was before the call. The method never
        ' rethrows, so the caller carries on as if setup had succeeded.
        Try
            ' The fields are created first and the arrays filled afterwards. Each array slot
            ' receives whatever instance its field holds at that moment. Filling the arrays before
            ' this block would store the fields' earlier values instead of these new boxes.
            PBushuYomi1 = New PictureBox
            ' Each assignment swaps only the reference stored in the field. The array slot for the
            ' same number is written much later. Until then the field holds the new box, while the
            ' slot still holds whatever the previous call left there, or Nothing for a freshly
            ' allocated array.
            PBushuYomi2 = New PictureBox
            PBushuYomi3 = New PictureBox
            PBushuYomi4 = New PictureBox
            PBushuYomi5 = New PictureBox
            ' A newly constructed PictureBox keeps the library defaults, with its location at 0,0
            ' and no image. If a caller added all 120 to a parent without setting positions first,
            ' they would all sit at the same point.
            PBushuYomi6 = New PictureBox
            PBushuYomi7 = New PictureBox
            PBushuYomi8 = New PictureBox
            PBushuYomi9 = New PictureBox
            PBushuYomi10 = New PictureBox

            ' The groups of ten are separated only for reading. The order of creation within this
            ' block does not matter, because no box here depends on another.
            PBushuYomi11 = New PictureBox
            ' Nothing in the creation blocks reads either array, so a missing or undersized array
            ' cannot stop these fields from being replaced. Array problems surface only once the
            ' slot assignments begin.
            PBushuYomi12 = New PictureBox
            PBushuYomi13 = New PictureBox
            PBushuYomi14 = New PictureBox
            PBushuYomi15 = New PictureBox
            PBushuYomi16 = New PictureBox
            PBushuYomi17 = New PictureBox
            PBushuYomi18 = New PictureBox
            PBushuYomi19 = New PictureBox
            PBushuYomi20 = New PictureBox

            ' A second call creates another 120 boxes. The first set drops out of every field, and
            ' stays reachable through PBushuYomi only in those slots that the second call does not
            ' get to overwrite.
            PBushuYomi21 = New PictureBox
            PBushuYomi22 = New PictureBox
            PBushuYomi23 = New PictureBox
            PBushuYomi24 = New PictureBox
            PBushuYomi25 = New PictureBox
            PBushuYomi26 = New PictureBox
            PBushuYomi27 = New PictureBox
            PBushuYomi28 = New PictureBox
            PBushuYomi29 = New PictureBox
            PBushuYomi30 = New PictureBox

            ' For any field number n from 1 to 120, the box created here ends up at index n - 1
            ' further down, so the number in the field name is one more than its array index.
            PBushuYomi31 = New PictureBox
            PBushuYomi32 = New PictureBox
            PBushuYomi33 = New PictureBox
            PBushuYomi34 = New PictureBox
            PBushuYomi35 = New PictureBox
            PBushuYomi36 = New PictureBox
            PBushuYomi37 = New PictureBox
            PBushuYomi38 = New PictureBox
            PBushuYomi39 = New PictureBox
            PBushuYomi40 = New PictureBox

            PBushuYomi41 = New PictureBox
            PBushuYomi42 = New PictureBox
            PBushuYomi43 = New PictureBox
            PBushuYomi44 = New PictureBox
            PBushuYomi45 = New PictureBox
            PBushuYomi46 = New PictureBox
            PBushuYomi47 = New PictureBox
            PBushuYomi48 = New PictureBox
            PBushuYomi49 = New PictureBox
            PBushuYomi50 = New PictureBox

            ' Field PBushuYomi57, for example, is stored later at index 56, written as 50 + 6. The
            ' group base 50 comes from the tens of 56 and the offset 6 from its units.
            PBushuYomi51 = New PictureBox
            PBushuYomi52 = New PictureBox
            PBushuYomi53 = New PictureBox
            PBushuYomi54 = New PictureBox
            PBushuYomi55 = New PictureBox
            PBushuYomi56 = New PictureBox
            PBushuYomi57 = New PictureBox
            PBushuYomi58 = New PictureBox
            PBushuYomi59 = New PictureBox
            PBushuYomi60 = New PictureBox

            PBushuYomi61 = New PictureBox
            PBushuYomi62 = New PictureBox
            PBushuYomi63 = New PictureBox
            PBushuYomi64 = New PictureBox
            PBushuYomi65 = New PictureBox
            PBushuYomi66 = New PictureBox
            PBushuYomi67 = New PictureBox
            PBushuYomi68 = New PictureBox
            PBushuYomi69 = New PictureBox
            PBushuYomi70 = New PictureBox

            ' Every statement in these blocks is a constructor call with no arguments, so the
            ' boxes made do not depend on any form state or on an earlier call.
            PBushuYomi71 = New PictureBox
            PBushuYomi72 = New PictureBox
            PBushuYomi73 = New PictureBox
            PBushuYomi74 = New PictureBox
            PBushuYomi75 = New PictureBox
            PBushuYomi76 = New PictureBox
            PBushuYomi77 = New PictureBox
            PBushuYomi78 = New PictureBox
            PBushuYomi79 = New PictureBox
            PBushuYomi80 = New PictureBox

            PBushuYomi81 = New PictureBox
            PBushuYomi82 = New PictureBox
            PBushuYomi83 = New PictureBox
            PBushuYomi84 = New PictureBox
            PBushuYomi85 = New PictureBox
            PBushuYomi86 = New PictureBox
            PBushuYomi87 = New PictureBox
            PBushuYomi88 = New PictureBox
            PBushuYomi89 = New PictureBox
            PBushuYomi90 = New PictureBox

            ' Fields PBushuYomi91 to PBushuYomi100 form one group even though 100 starts a new
            ' hundred, because grouping follows n - 1. The values 90 to 99 share the base 90.
            PBushuYomi91 = New PictureBox
            PBushuYomi92 = New PictureBox
            PBushuYomi93 = New PictureBox
            PBushuYomi94 = New PictureBox
            PBushuYomi95 = New PictureBox
            PBushuYomi96 = New PictureBox
            PBushuYomi97 = New PictureBox
            PBushuYomi98 = New PictureBox
            PBushuYomi99 = New PictureBox
            PBushuYomi100 = New PictureBox

            PBushuYomi101 = New PictureBox
            PBushuYomi102 = New PictureBox
            PBushuYomi103 = New PictureBox
            PBushuYomi104 = New PictureBox
            PBushuYomi105 = New PictureBox
            PBushuYomi106 = New PictureBox
            PBushuYomi107 = New PictureBox
            PBushuYomi108 = New PictureBox
            PBushuYomi109 = New PictureBox
            PBushuYomi110 = New PictureBox

            PBushuYomi111 = New PictureBox
            PBushuYomi112 = New PictureBox
            PBushuYomi113 = New PictureBox
            PBushuYomi114 = New PictureBox
            PBushuYomi115 = New PictureBox
            PBushuYomi116 = New PictureBox
            PBushuYomi117 = New PictureBox
            PBushuYomi118 = New PictureBox
            PBushuYomi119 = New PictureBox
            ' Once this last field is assigned, all 120 picture fields hold new instances. The
            ' next statement is the first that touches the PBushuYomi array, so it is the first
            ' point where the array's size or absence can raise an error.
            PBushuYomi120 = New PictureBox

            ' Both arrays follow one rule: field number n goes to index n - 1. The array must
            ' already exist with index 119 valid. If it is Nothing, the first assignment throws.
            ' If it is shorter, the assignment past its end throws. The slots before that point
            ' stay filled, and the remaining slots plus all labels are left unset.
            PBushuYomi(0) = PBushuYomi1
            ' Index 1 holds the second box. Code that starts from a one-based number n must
            ' subtract one first. Indexing with n itself would return the box numbered n + 1, and
            ' n = 120 would run past index 119.
            PBushuYomi(1) = PBushuYomi2
            PBushuYomi(2) = PBushuYomi3
            PBushuYomi(3) = PBushuYomi4
            PBushuYomi(4) = PBushuYomi5
            PBushuYomi(5) = PBushuYomi6
            PBushuYomi(6) = PBushuYomi7
            PBushuYomi(7) = PBushuYomi8
            PBushuYomi(8) = PBushuYomi9
            PBushuYomi(9) = PBushuYomi10

            ' Each group of ten uses a base plus an offset. The base equals the field number of
            ' the previous group's last member. For example, PBushuYomi14 lands at 10 + 3 = 13,
            ' and PBushuYomi120 at 110 + 9 = 119. The sums are constants, so they add no run-time
            ' work.
            PBushuYomi(10 + 0) = PBushuYomi11
            ' The base and offset both follow from n - 1. The base is ten times Int((n - 1) / 10)
            ' and the offset is (n - 1) Mod 10. For PBushuYomi12, n - 1 is 11, so the base is 10
            ' and the offset 1.
            PBushuYomi(10 + 1) = PBushuYomi12
            PBushuYomi(10 + 2) = PBushuYomi13
            PBushuYomi(10 + 3) = PBushuYomi14
            PBushuYomi(10 + 4) = PBushuYomi15
            PBushuYomi(10 + 5) = PBushuYomi16
            PBushuYomi(10 + 6) = PBushuYomi17
            PBushuYomi(10 + 7) = PBushuYomi18
            PBushuYomi(10 + 8) = PBushuYomi19
            PBushuYomi(10 + 9) = PBushuYomi20

            PBushuYomi(20 + 0) = PBushuYomi21
            PBushuYomi(20 + 1) = PBushuYomi22
            PBushuYomi(20 + 2) = PBushuYomi23
            PBushuYomi(20 + 3) = PBushuYomi24
            PBushuYomi(20 + 4) = PBushuYomi25
            PBushuYomi(20 + 5) = PBushuYomi26
            PBushuYomi(20 + 6) = PBushuYomi27
            PBushuYomi(20 + 7) = PBushuYomi28
            PBushuYomi(20 + 8) = PBushuYomi29
            PBushuYomi(20 + 9) = PBushuYomi30

            PBushuYomi(30 + 0) = PBushuYomi31
            PBushuYomi(30 + 1) = PBushuYomi32
            PBushuYomi(30 + 2) = PBushuYomi33
            PBushuYomi(30 + 3) = PBushuYomi34
            PBushuYomi(30 + 4) = PBushuYomi35
            PBushuYomi(30 + 5) = PBushuYomi36
            PBushuYomi(30 + 6) = PBushuYomi37
            PBushuYomi(30 + 7) = PBushuYomi38
            PBushuYomi(30 + 8) = PBushuYomi39
            PBushuYomi(30 + 9) = PBushuYomi40

            ' If the picture array's upper bound were 39, the assignment of PBushuYomi41 here
            ' would raise IndexOutOfRangeException. Slots 0 to 39 would already hold new boxes,
            ' and control would go straight to the Catch without creating any label.
            PBushuYomi(40 + 0) = PBushuYomi41
            PBushuYomi(40 + 1) = PBushuYomi42
            PBushuYomi(40 + 2) = PBushuYomi43
            PBushuYomi(40 + 3) = PBushuYomi44
            PBushuYomi(40 + 4) = PBushuYomi45
            PBushuYomi(40 + 5) = PBushuYomi46
            PBushuYomi(40 + 6) = PBushuYomi47
            PBushuYomi(40 + 7) = PBushuYomi48
            PBushuYomi(40 + 8) = PBushuYomi49
            PBushuYomi(40 + 9) = PBushuYomi50

            PBushuYomi(50 + 0) = PBushuYomi51
            PBushuYomi(50 + 1) = PBushuYomi52
            PBushuYomi(50 + 2) = PBushuYomi53
            PBushuYomi(50 + 3) = PBushuYomi54
            PBushuYomi(50 + 4) = PBushuYomi55
            PBushuYomi(50 + 5) = PBushuYomi56
            PBushuYomi(50 + 6) = PBushuYomi57
            PBushuYomi(50 + 7) = PBushuYomi58
            PBushuYomi(50 + 8) = PBushuYomi59
            PBushuYomi(50 + 9) = PBushuYomi60

            ' Suppose a repeated call fails in this group. Slots from the failing index upward
            ' then keep the boxes of the earlier call, while their fields already hold the new
            ' ones. Code that reads by index and code that reads by field would see different
            ' controls.
            PBushuYomi(60 + 0) = PBushuYomi61
            PBushuYomi(60 + 1) = PBushuYomi62
            PBushuYomi(60 + 2) = PBushuYomi63
            PBushuYomi(60 + 3) = PBushuYomi64
            PBushuYomi(60 + 4) = PBushuYomi65
            PBushuYomi(60 + 5) = PBushuYomi66
            PBushuYomi(60 + 6) = PBushuYomi67
            PBushuYomi(60 + 7) = PBushuYomi68
            PBushuYomi(60 + 8) = PBushuYomi69
            PBushuYomi(60 + 9) = PBushuYomi70

            PBushuYomi(70 + 0) = PBushuYomi71
            PBushuYomi(70 + 1) = PBushuYomi72
            PBushuYomi(70 + 2) = PBushuYomi73
            PBushuYomi(70 + 3) = PBushuYomi74
            PBushuYomi(70 + 4) = PBushuYomi75
            PBushuYomi(70 + 5) = PBushuYomi76
            PBushuYomi(70 + 6) = PBushuYomi77
            PBushuYomi(70 + 7) = PBushuYomi78
            PBushuYomi(70 + 8) = PBushuYomi79
            PBushuYomi(70 + 9) = PBushuYomi80

            PBushuYomi(80 + 0) = PBushuYomi81
            PBushuYomi(80 + 1) = PBushuYomi82
            PBushuYomi(80 + 2) = PBushuYomi83
            PBushuYomi(80 + 3) = PBushuYomi84
            PBushuYomi(80 + 4) = PBushuYomi85
            PBushuYomi(80 + 5) = PBushuYomi86
            PBushuYomi(80 + 6) = PBushuYomi87
            ' PBushuYomi88 traces as n - 1 = 87, with base 80 and offset 7. It lands at index 87,
            ' next to PBushuYomi87 at 86.
            PBushuYomi(80 + 7) = PBushuYomi88
            PBushuYomi(80 + 8) = PBushuYomi89
            PBushuYomi(80 + 9) = PBushuYomi90

            PBushuYomi(90 + 0) = PBushuYomi91
            PBushuYomi(90 + 1) = PBushuYomi92
            PBushuYomi(90 + 2) = PBushuYomi93
            PBushuYomi(90 + 3) = PBushuYomi94
            PBushuYomi(90 + 4) = PBushuYomi95
            PBushuYomi(90 + 5) = PBushuYomi96
            PBushuYomi(90 + 6) = PBushuYomi97
            PBushuYomi(90 + 7) = PBushuYomi98
            PBushuYomi(90 + 8) = PBushuYomi99
            ' The last member of each group, whose number is a multiple of ten, takes offset 9.
            ' PBushuYomi100 becomes 90 + 9 = 99, one below the next group's base.
            PBushuYomi(90 + 9) = PBushuYomi100

            PBushuYomi(100 + 0) = PBushuYomi101
            PBushuYomi(100 + 1) = PBushuYomi102
            PBushuYomi(100 + 2) = PBushuYomi103
            PBushuYomi(100 + 3) = PBushuYomi104
            PBushuYomi(100 + 4) = PBushuYomi105
            PBushuYomi(100 + 5) = PBushuYomi106
            PBushuYomi(100 + 6) = PBushuYomi107
            PBushuYomi(100 + 7) = PBushuYomi108
            PBushuYomi(100 + 8) = PBushuYomi109
            PBushuYomi(100 + 9) = PBushuYomi110

            ' This last group sets the required upper bound at 110 + 9 = 119, so an array sized
            ' for exactly 120 elements is enough.
            PBushuYomi(110 + 0) = PBushuYomi111
            PBushuYomi(110 + 1) = PBushuYomi112
            PBushuYomi(110 + 2) = PBushuYomi113
            PBushuYomi(110 + 3) = PBushuYomi114
            PBushuYomi(110 + 4) = PBushuYomi115
            PBushuYomi(110 + 5) = PBushuYomi116
            PBushuYomi(110 + 6) = PBushuYomi117
            PBushuYomi(110 + 7) = PBushuYomi118
            PBushuYomi(110 + 8) = PBushuYomi119
            ' Once this assignment succeeds, PBushuYomi holds the 120 new boxes at indexes 0 to
            ' 119. No later statement in the method writes to the picture array, so a failure
            ' among the labels leaves it complete.
            PBushuYomi(110 + 9) = PBushuYomi120

            ' Label creation is reached only if all 120 picture slots were set without error,
            ' since an exception above skips straight to the Catch.
            LBushuYomi1 = New System.Windows.Forms.Label
            ' Label fields are replaced one reference at a time, like the picture fields.
            ' LBushuYomi(k) keeps pointing at its earlier label, or Nothing, until the label slot
            ' assignments reach index k.
            LBushuYomi2 = New System.Windows.Forms.Label
            LBushuYomi3 = New System.Windows.Forms.Label
            LBushuYomi4 = New System.Windows.Forms.Label
            LBushuYomi5 = New System.Windows.Forms.Label
            LBushuYomi6 = New System.Windows.Forms.Label
            LBushuYomi7 = New System.Windows.Forms.Label
            LBushuYomi8 = New System.Windows.Forms.Label
            LBushuYomi9 = New System.Windows.Forms.Label
            LBushuYomi10 = New System.Windows.Forms.Label

            LBushuYomi11 = New System.Windows.Forms.Label
            LBushuYomi12 = New System.Windows.Forms.Label
            LBushuYomi13 = New System.Windows.Forms.Label
            LBushuYomi14 = New System.Windows.Forms.Label
            LBushuYomi15 = New System.Windows.Forms.Label
            LBushuYomi16 = New System.Windows.Forms.Label
            LBushuYomi17 = New System.Windows.Forms.Label
            LBushuYomi18 = New System.Windows.Forms.Label
            LBushuYomi19 = New System.Windows.Forms.Label
            LBushuYomi20 = New System.Windows.Forms.Label

            LBushuYomi21 = New System.Windows.Forms.Label
            LBushuYomi22 = New System.Windows.Forms.Label
            LBushuYomi23 = New System.Windows.Forms.Label
            LBushuYomi24 = New System.Windows.Forms.Label
            LBushuYomi25 = New System.Windows.Forms.Label
            LBushuYomi26 = New System.Windows.Forms.Label
            LBushuYomi27 = New System.Windows.Forms.Label
            LBushuYomi28 = New System.Windows.Forms.Label
            LBushuYomi29 = New System.Windows.Forms.Label
            LBushuYomi30 = New System.Windows.Forms.Label

            LBushuYomi31 = New System.Windows.Forms.Label
            LBushuYomi32 = New System.Windows.Forms.Label
            LBushuYomi33 = New System.Windows.Forms.Label
            ' Reaching these statements shows that the picture array had at least 120 slots, since
            ' a shorter one would already have thrown. The label array's size is not touched until
            ' its own slot assignments start.
            LBushuYomi34 = New System.Windows.Forms.Label
            LBushuYomi35 = New System.Windows.Forms.Label
            LBushuYomi36 = New System.Windows.Forms.Label
            LBushuYomi37 = New System.Windows.Forms.Label
            LBushuYomi38 = New System.Windows.Forms.Label
            LBushuYomi39 = New System.Windows.Forms.Label
            LBushuYomi40 = New System.Windows.Forms.Label

            LBushuYomi41 = New System.Windows.Forms.Label
            LBushuYomi42 = New System.Windows.Forms.Label
            LBushuYomi43 = New System.Windows.Forms.Label
            LBushuYomi44 = New System.Windows.Forms.Label
            LBushuYomi45 = New System.Windows.Forms.Label
            LBushuYomi46 = New System.Windows.Forms.Label
            LBushuYomi47 = New System.Windows.Forms.Label
            LBushuYomi48 = New System.Windows.Forms.Label
            LBushuYomi49 = New System.Windows.Forms.Label
            LBushuYomi50 = New System.Windows.Forms.Label

            LBushuYomi51 = New System.Windows.Forms.Label
            LBushuYomi52 = New System.Windows.Forms.Label
            LBushuYomi53 = New System.Windows.Forms.Label
            LBushuYomi54 = New System.Windows.Forms.Label
            LBushuYomi55 = New System.Windows.Forms.Label
            LBushuYomi56 = New System.Windows.Forms.Label
            LBushuYomi57 = New System.Windows.Forms.Label
            LBushuYomi58 = New System.Windows.Forms.Label
            LBushuYomi59 = New System.Windows.Forms.Label
            LBushuYomi60 = New System.Windows.Forms.Label

            ' No statement here refers to a picture box. The pairing of each label field with the
            ' picture field of the same number rests only on that shared number and, after the
            ' slot assignments, on the shared index n - 1.
            LBushuYomi61 = New System.Windows.Forms.Label
            LBushuYomi62 = New System.Windows.Forms.Label
            LBushuYomi63 = New System.Windows.Forms.Label
            LBushuYomi64 = New System.Windows.Forms.Label
            LBushuYomi65 = New System.Windows.Forms.Label
            LBushuYomi66 = New System.Windows.Forms.Label
            LBushuYomi67 = New System.Windows.Forms.Label
            LBushuYomi68 = New System.Windows.Forms.Label
            LBushuYomi69 = New System.Windows.Forms.Label
            LBushuYomi70 = New System.Windows.Forms.Label

            LBushuYomi71 = New System.Windows.Forms.Label
            LBushuYomi72 = New System.Windows.Forms.Label
            LBushuYomi73 = New System.Windows.Forms.Label
            LBushuYomi74 = New System.Windows.Forms.Label
            LBushuYomi75 = New System.Windows.Forms.Label
            LBushuYomi76 = New System.Windows.Forms.Label
            LBushuYomi77 = New System.Windows.Forms.Label
            LBushuYomi78 = New System.Windows.Forms.Label
            LBushuYomi79 = New System.Windows.Forms.Label
            LBushuYomi80 = New System.Windows.Forms.Label

            LBushuYomi81 = New System.Windows.Forms.Label
            LBushuYomi82 = New System.Windows.Forms.Label
            LBushuYomi83 = New System.Windows.Forms.Label
            LBushuYomi84 = New System.Windows.Forms.Label
            LBushuYomi85 = New System.Windows.Forms.Label
            LBushuYomi86 = New System.Windows.Forms.Label
            LBushuYomi87 = New System.Windows.Forms.Label
            LBushuYomi88 = New System.Windows.Forms.Label
            LBushuYomi89 = New System.Windows.Forms.Label
            LBushuYomi90 = New System.Windows.Forms.Label

            ' A repeated call replaces these labels as well. An earlier label stops being
            ' reachable through its field as soon as the new one is assigned here.
            LBushuYomi91 = New System.Windows.Forms.Label
            LBushuYomi92 = New System.Windows.Forms.Label
            LBushuYomi93 = New System.Windows.Forms.Label
            LBushuYomi94 = New System.Windows.Forms.Label
            LBushuYomi95 = New System.Windows.Forms.Label
            LBushuYomi96 = New System.Windows.Forms.Label
            LBushuYomi97 = New System.Windows.Forms.Label
            LBushuYomi98 = New System.Windows.Forms.Label
            LBushuYomi99 = New System.Windows.Forms.Label
            LBushuYomi100 = New System.Windows.Forms.Label

            LBushuYomi101 = New System.Windows.Forms.Label
            LBushuYomi102 = New System.Windows.Forms.Label
            LBushuYomi103 = New System.Windows.Forms.Label
            LBushuYomi104 = New System.Windows.Forms.Label
            LBushuYomi105 = New System.Windows.Forms.Label
            LBushuYomi106 = New System.Windows.Forms.Label
            LBushuYomi107 = New System.Windows.Forms.Label
            LBushuYomi108 = New System.Windows.Forms.Label
            LBushuYomi109 = New System.Windows.Forms.Label
            LBushuYomi110 = New System.Windows.Forms.Label

            LBushuYomi111 = New System.Windows.Forms.Label
            LBushuYomi112 = New System.Windows.Forms.Label
            LBushuYomi113 = New System.Windows.Forms.Label
            LBushuYomi114 = New System.Windows.Forms.Label
            LBushuYomi115 = New System.Windows.Forms.Label
            LBushuYomi116 = New System.Windows.Forms.Label
            LBushuYomi117 = New System.Windows.Forms.Label
            LBushuYomi118 = New System.Windows.Forms.Label
            LBushuYomi119 = New System.Windows.Forms.Label
            ' After LBushuYomi120 is created, all 240 fields of both kinds hold new instances.
            ' Only the label slot assignments remain, and they are the steps left that depend on
            ' the label array's size.
            LBushuYomi120 = New System.Windows.Forms.Label

            ' Uses the same n - 1 mapping as the picture array. After a successful call,
            ' LBushuYomi(i) and PBushuYomi(i) belong to the same numbered pair, so code walking
            ' one array by index can use that index on the other. Keep the two mappings in step if
            ' either block is edited.
            LBushuYomi(0) = LBushuYomi1
            ' Index 1 now pairs LBushuYomi2 with PBushuYomi2, which was written at the matching
            ' step of the picture slots. Nothing else in this method links the two controls.
            LBushuYomi(1) = LBushuYomi2
            LBushuYomi(2) = LBushuYomi3
            LBushuYomi(3) = LBushuYomi4
            LBushuYomi(4) = LBushuYomi5
            ' If LBushuYomi is Nothing, the exception comes at index 0 above. The method then ends
            ' with all 240 fields renewed and the picture array full, but every label slot still
            ' holds an older label or Nothing.
            LBushuYomi(5) = LBushuYomi6
            LBushuYomi(6) = LBushuYomi7
            LBushuYomi(7) = LBushuYomi8
            LBushuYomi(8) = LBushuYomi9
            LBushuYomi(9) = LBushuYomi10

            LBushuYomi(10 + 0) = LBushuYomi11
            LBushuYomi(10 + 1) = LBushuYomi12
            LBushuYomi(10 + 2) = LBushuYomi13
            LBushuYomi(10 + 3) = LBushuYomi14
            LBushuYomi(10 + 4) = LBushuYomi15
            LBushuYomi(10 + 5) = LBushuYomi16
            LBushuYomi(10 + 6) = LBushuYomi17
            LBushuYomi(10 + 7) = LBushuYomi18
            LBushuYomi(10 + 8) = LBushuYomi19
            LBushuYomi(10 + 9) = LBushuYomi20

            LBushuYomi(20 + 0) = LBushuYomi21
            LBushuYomi(20 + 1) = LBushuYomi22
            LBushuYomi(20 + 2) = LBushuYomi23
            LBushuYomi(20 + 3) = LBushuYomi24
            LBushuYomi(20 + 4) = LBushuYomi25
            LBushuYomi(20 + 5) = LBushuYomi26
            ' For LBushuYomi27, n - 1 is 26, so the base is 20 and the offset 6. The same
            ' arithmetic gave PBushuYomi27 index 26, which keeps the pair aligned.
            LBushuYomi(20 + 6) = LBushuYomi27
            LBushuYomi(20 + 7) = LBushuYomi28
            LBushuYomi(20 + 8) = LBushuYomi29
            LBushuYomi(20 + 9) = LBushuYomi30

            LBushuYomi(30 + 0) = LBushuYomi31
            LBushuYomi(30 + 1) = LBushuYomi32
            LBushuYomi(30 + 2) = LBushuYomi33
            LBushuYomi(30 + 3) = LBushuYomi34
            LBushuYomi(30 + 4) = LBushuYomi35
            LBushuYomi(30 + 5) = LBushuYomi36
            LBushuYomi(30 + 6) = LBushuYomi37
            LBushuYomi(30 + 7) = LBushuYomi38
            LBushuYomi(30 + 8) = LBushuYomi39
            LBushuYomi(30 + 9) = LBushuYomi40

            LBushuYomi(40 + 0) = LBushuYomi41
            LBushuYomi(40 + 1) = LBushuYomi42
            LBushuYomi(40 + 2) = LBushuYomi43
            LBushuYomi(40 + 3) = LBushuYomi44
            LBushuYomi(40 + 4) = LBushuYomi45
            LBushuYomi(40 + 5) = LBushuYomi46
            LBushuYomi(40 + 6) = LBushuYomi47
            LBushuYomi(40 + 7) = LBushuYomi48
            LBushuYomi(40 + 8) = LBushuYomi49
            LBushuYomi(40 + 9) = LBushuYomi50

            LBushuYomi(50 + 0) = LBushuYomi51
            LBushuYomi(50 + 1) = LBushuYomi52
            LBushuYomi(50 + 2) = LBushuYomi53
            LBushuYomi(50 + 3) = LBushuYomi54
            LBushuYomi(50 + 4) = LBushuYomi55
            LBushuYomi(50 + 5) = LBushuYomi56
            LBushuYomi(50 + 6) = LBushuYomi57
            LBushuYomi(50 + 7) = LBushuYomi58
            LBushuYomi(50 + 8) = LBushuYomi59
            LBushuYomi(50 + 9) = LBushuYomi60

            ' With a label array whose upper bound is 59, the assignment of LBushuYomi61 raises
            ' IndexOutOfRangeException here. Pictures and label fields are complete. Label slots 0
            ' to 59 hold new labels, and the rest hold what they held before.
            LBushuYomi(60 + 0) = LBushuYomi61
            LBushuYomi(60 + 1) = LBushuYomi62
            LBushuYomi(60 + 2) = LBushuYomi63
            LBushuYomi(60 + 3) = LBushuYomi64
            LBushuYomi(60 + 4) = LBushuYomi65
            LBushuYomi(60 + 5) = LBushuYomi66
            LBushuYomi(60 + 6) = LBushuYomi67
            LBushuYomi(60 + 7) = LBushuYomi68
            LBushuYomi(60 + 8) = LBushuYomi69
            LBushuYomi(60 + 9) = LBushuYomi70

            LBushuYomi(70 + 0) = LBushuYomi71
            LBushuYomi(70 + 1) = LBushuYomi72
            LBushuYomi(70 + 2) = LBushuYomi73
            LBushuYomi(70 + 3) = LBushuYomi74
            LBushuYomi(70 + 4) = LBushuYomi75
            LBushuYomi(70 + 5) = LBushuYomi76
            LBushuYomi(70 + 6) = LBushuYomi77
            LBushuYomi(70 + 7) = LBushuYomi78
            LBushuYomi(70 + 8) = LBushuYomi79
            LBushuYomi(70 + 9) = LBushuYomi80

            LBushuYomi(80 + 0) = LBushuYomi81
            LBushuYomi(80 + 1) = LBushuYomi82
            LBushuYomi(80 + 2) = LBushuYomi83
            LBushuYomi(80 + 3) = LBushuYomi84
            LBushuYomi(80 + 4) = LBushuYomi85
            LBushuYomi(80 + 5) = LBushuYomi86
            LBushuYomi(80 + 6) = LBushuYomi87
            LBushuYomi(80 + 7) = LBushuYomi88
            LBushuYomi(80 + 8) = LBushuYomi89
            LBushuYomi(80 + 9) = LBushuYomi90

            LBushuYomi(90 + 0) = LBushuYomi91
            LBushuYomi(90 + 1) = LBushuYomi92
            LBushuYomi(90 + 2) = LBushuYomi93
            LBushuYomi(90 + 3) = LBushuYomi94
            LBushuYomi(90 + 4) = LBushuYomi95
            LBushuYomi(90 + 5) = LBushuYomi96
            LBushuYomi(90 + 6) = LBushuYomi97
            LBushuYomi(90 + 7) = LBushuYomi98
            LBushuYomi(90 + 8) = LBushuYomi99
            ' LBushuYomi100 goes to 90 + 9 = 99, matching PBushuYomi100, so indexes 0 to 99 of
            ' both arrays now hold paired new instances.
            LBushuYomi(90 + 9) = LBushuYomi100

            LBushuYomi(100 + 0) = LBushuYomi101
            LBushuYomi(100 + 1) = LBushuYomi102
            LBushuYomi(100 + 2) = LBushuYomi103
            LBushuYomi(100 + 3) = LBushuYomi104
            LBushuYomi(100 + 4) = LBushuYomi105
            LBushuYomi(100 + 5) = LBushuYomi106
            LBushuYomi(100 + 6) = LBushuYomi107
            LBushuYomi(100 + 7) = LBushuYomi108
            LBushuYomi(100 + 8) = LBushuYomi109
            LBushuYomi(100 + 9) = LBushuYomi110

            ' If the label array has fewer than 120 slots, the failure happens inside these label
            ' blocks. All pictures and all label fields are made, but only the label slots below
            ' the bound are filled.
            LBushuYomi(110 + 0) = LBushuYomi111
            ' This group needs index 119 in the label array, the same bound the picture array
            ' needed. The two arrays must therefore both allow index 119 for a call to finish
            ' without an error.
            LBushuYomi(110 + 1) = LBushuYomi112
            LBushuYomi(110 + 2) = LBushuYomi113
            LBushuYomi(110 + 3) = LBushuYomi114
            LBushuYomi(110 + 4) = LBushuYomi115
            LBushuYomi(110 + 5) = LBushuYomi116
            LBushuYomi(110 + 6) = LBushuYomi117
            LBushuYomi(110 + 7) = LBushuYomi118
            LBushuYomi(110 + 8) = LBushuYomi119
            ' When this assignment succeeds, the Catch is skipped and no message appears. Both
            ' arrays then hold the instances just created at indexes 0 to 119, and an index taken
            ' from one array finds the matching control in the other.
            LBushuYomi(110 + 9) = LBushuYomi120

        Catch ex As Exception
            ' Only the message text is shown, and the method then returns normally. If an array
            ' was never allocated, the user sees the null reference message raised by the first
            ' assignment to it.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
