''' <summary>
''' A sample in the MJ list's row layout, not the full list:
''' 邊 and 辺, with IVS-only rows and a row with neither UCS nor IVS.
''' Fields: ID, MJ number, UCS, IVS, 戸籍統一文字番号, 住基 code, (not read), radical numbers 1 to 4,
''' total strokes, readings joined by "・" (katakana = on, hiragana = kun).
''' </summary>
Public Class MJ602_01
    ''' <summary>文字データ</summary>
    Public ReadOnly Property TextData As String
        Get
            ' Records are separated by "/" and fields by ",", with no "/" after the last row.
            Return "1,MJ028502,U+908A,908A_E0100,434890,J+E9D5,,162,,,,18,ヘン・あたり・べ/" &
                "2,MJ028503,,908A_E0101,434900,J+E9D6,,162,,,,18,ヘン・あたり・べ/" &
                "3,MJ028504,,908A_E0102,434910,,,162,,,,18,ヘン・あたり・べ/" &
                "4,MJ028505,,908A_E0103,044800,J+E9D7,,162,,,,18,ヘン・あたり・べ/" &
                "5,MJ028506,,908A_E0104,,,,162,,,,18,ヘン・あたり・べ/" &
                "6,MJ028507,,908A_E0105,,,,162,,,,19,ヘン・あたり・べ/" &
                "7,MJ068010,,,434920,,,162,,,,19,ヘン・あたり・べ/" &
                "8,MJ028490,U+8FBA,8FBA_E0100,434800,J+4A55,,162,,,,5,ヘン・あたり・べ"
        End Get
    End Property
End Class
