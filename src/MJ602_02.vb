''' <summary>
''' A sample in the MJ list's row layout, not the full list:
''' 葛 with its IVS-only rows, and characters that share its radical, strokes or reading.
''' Fields: ID, MJ number, UCS, IVS, 戸籍統一文字番号, 住基 code, (not read), radical numbers 1 to 4,
''' total strokes, readings joined by "・" (katakana = on, hiragana = kun).
''' </summary>
Public Class MJ602_02
    ''' <summary>文字データ</summary>
    Public ReadOnly Property TextData As String
        Get
            ' Records are separated by "/" and fields by ",", with no "/" after the last row.
            Return "9,MJ020929,U+845B,845B_E0100,412050,J+3369,,140,,,,12,カツ・くず・かずら/" &
                "10,MJ020930,,845B_E0101,412060,,,140,,,,12,カツ・くず・かずら/" &
                "11,MJ020931,,845B_E0102,,,,140,,,,13,カツ・くず・かずら/" &
                "12,MJ020750,U+8449,8449_E0100,411900,J+4D55,,140,,,,12,ヨウ・は/" &
                "13,MJ020880,U+843D,843D_E0100,412000,J+4E6E,,140,,,,12,ラク・おちる・おとす/" &
                "14,MJ020860,U+846C,846C_E0100,411950,J+4172,,140,,,,12,ソウ・ほうむる/" &
                "15,MJ007930,U+5C51,5C51_E0100,127300,J+3734,,44,,,,10,セツ・くず・いさぎよい"
        End Get
    End Property
End Class
