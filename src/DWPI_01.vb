''' <summary>
''' A sample in the MJ list's row layout, not the full list:
''' GJ rows, the MJ number field holding the GJ number.
''' Fields: ID, MJ number, UCS, IVS, 戸籍統一文字番号, 住基 code, (not read), radical numbers 1 to 4,
''' total strokes, readings joined by "・" (katakana = on, hiragana = kun).
''' </summary>
Public Class DWPI_01
    ''' <summary>文字データ</summary>
    Public ReadOnly Property TextData As String
        Get
            ' Records are separated by "/" and fields by ",", with no "/" after the last row.
            Return "1,GJ000088,,908A_E0108,,,,162,,,,18,ヘン・あたり・べ/" &
                "2,GJ000089,,845B_E0103,,,,140,,,,12,カツ・くず・かずら/" &
                "3,GJ000090,,85E4_E0103,,,,140,,,,18,トウ・ふじ"
        End Get
    End Property
End Class
