''' <summary>
''' A sample in the MJ list's row layout, not the full list:
''' 藤 with its IVS-only rows, 吉 and 𠮷.
''' Fields: ID, MJ number, UCS, IVS, 戸籍統一文字番号, 住基 code, (not read), radical numbers 1 to 4,
''' total strokes, readings joined by "・" (katakana = on, hiragana = kun).
''' </summary>
Public Class MJ602_03
    ''' <summary>文字データ</summary>
    Public ReadOnly Property TextData As String
        Get
            ' Records are separated by "/" and fields by ",", with no "/" after the last row.
            Return "16,MJ021540,U+85E4,85E4_E0100,416640,J+4623,,140,,,,18,トウ・ふじ/" &
                "17,MJ021541,,85E4_E0101,416650,J+BD27,,140,,,,18,トウ・ふじ/" &
                "18,MJ021542,,85E4_E0102,,,,140,,,,19,トウ・ふじ/" &
                "19,MJ004660,U+5409,5409_E0100,080950,J+3548,,30,,,,6,キチ・キツ・よし/" &
                "20,MJ004662,U+20BB7,20BB7_E0100,080960,,,30,32,,,6,キチ・キツ・よし"
        End Get
    End Property
End Class
