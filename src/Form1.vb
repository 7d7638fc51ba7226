' Holds the declarations behind a Windows Forms character viewer. Three families of string arrays
' are grouped by prefix: mj for entries M1 to M609, bk for the 214 radicals and bs for the set of
' 2136. Alongside them sit font size and font family constants, two font type codes, and a block
' of labels and picture boxes declared WithEvents. Every array is declared without bounds, so each
' stays Nothing until it is given storage and must not be indexed before then.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The IContainer holds components so that they can be disposed together with the form. Until
    ''' it is assigned, the field is Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    '文字情報.txt(M1-M609のIVS付き)をCSVに変更

    '検索処理用
    '文字表示用
    Private Const MANFONTSIZE As Integer = 50
    ''' <summary>
    ''' The dictionary size of 30 is 20 smaller than the main character size of 50.
    ''' </summary>
    Private Const DICFONTSIZE As Integer = 30
    'Windows7用に.Net3.5で作成した場合
    Private Const WIN7MANFONTSIZE As Integer = 42
    ''' <summary>
    ''' The Windows 7 sizes of 42 and 22 are each 8 below the defaults of 50 and 30, so the gap
    ''' between main and dictionary text stays 20.
    ''' </summary>
    Private Const WIN7DICFONTSIZE As Integer = 22
    'Tabの選択肢用
    'M1～M609 ID＋MJ文字＋漢字施策コード+備考
    Private mjID() As String
    ''' <summary>
    ''' Like every other mj array, this one has no bounds until it is assigned. Reading an element
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Private mjUnicode() As String
    Private mjMJ() As String
    Private mjKoseki() As String
    Private mjJuuki() As String
    Private mjUCS() As String
    Private mjLANBENEX() As String
    Private mjMapUCS() As String
    Private mjMapPUP() As String
    '00-214
    Private bkID() As String
    ''' <summary>
    ''' The bk arrays share a prefix and are all unsized here. Each one has to be sized before any
    ''' element of the group is read.
    ''' </summary>
    Private bkKakusuu() As String
    Private bkUnicode() As String
    Private bkBushu() As String
    Private bkBushuMei() As String
    Private bkBushuKakusuu() As String
    ''' <summary>
    ''' This is the only Integer array in the bk group, so its values can be compared numerically
    ''' without parsing. bkKakusuu, by contrast, holds strings.
    ''' </summary>
    Private bkIntKakusuu() As Integer

    '2136
    Private bsID() As String
    ''' <summary>
    ''' The bs arrays are unsized as declared, just like the mj and bk groups.
    ''' </summary>
    Private bsUCS() As String
    Private bsLANBENEX() As String
    Private bsMJ() As String
    Private bsBushu() As String
    Private bsUchikaku() As String
    Private bsSoukaku() As String
    Private bsYomi() As String
    ''' <summary>
    ''' bsIntkaku is an Integer array, like bkIntKakusuu. The bs group's other stroke values,
    ''' bsUchikaku and bsSoukaku, are strings.
    ''' </summary>
    Private bsIntkaku() As Integer

    '文字情報表示用(0～79)
    Private Const BY_CHARCOUNT As Integer = 80
    'Releaseがcheckされているか
    'テーブルTRANSLATIONSのFONT種別
    Private Const AD As String = "AD"
    ''' <summary>
    ''' AD and MJ are string constants. Under the default Option Compare Binary, an equality test
    ''' against them is case-sensitive, so "mj" would not match MJ.
    ''' </summary>
    Private Const MJ As String = "MJ"

    ''' <summary>
    ''' These four constants are font family names. When System.Drawing builds a Font from a family
    ''' that is not installed, it substitutes another family instead of throwing, so a wrong name
    ''' here fails silently.
    ''' </summary>
    Private Const AFONT As String = "花園明朝A"
    Private Const MFONT As String = "DWPI明朝"
    Private Const SFONT As String = "メイリオ"
    Private Const YFONT As String = "游明朝"
    '選択されたフォントコード
    '214部首表示用ラベル
    Friend WithEvents LBushu14 As Label
    ''' <summary>
    ''' The LBushu labels in this block are numbered 14 through 60, which makes 47 fields.
    ''' WithEvents lets methods attach to their events with Handles clauses, and assigning a new
    ''' Label to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents LBushu15 As Label
    Friend WithEvents LBushu16 As Label
    Friend WithEvents LBushu17 As Label
    Friend WithEvents LBushu18 As Label
    Friend WithEvents LBushu19 As Label
    Friend WithEvents LBushu20 As Label
    Friend WithEvents LBushu21 As Label
    Friend WithEvents LBushu22 As Label
    Friend WithEvents LBushu23 As Label
    Friend WithEvents LBushu24 As Label
    Friend WithEvents LBushu25 As Label
    Friend WithEvents LBushu26 As Label
    Friend WithEvents LBushu27 As Label
    Friend WithEvents LBushu28 As Label
    Friend WithEvents LBushu29 As Label
    Friend WithEvents LBushu30 As Label
    Friend WithEvents LBushu31 As Label
    Friend WithEvents LBushu32 As Label
    Friend WithEvents LBushu33 As Label
    Friend WithEvents LBushu34 As Label
    Friend WithEvents LBushu35 As Label
    Friend WithEvents LBushu36 As Label
    Friend WithEvents LBushu37 As Label
    Friend WithEvents LBushu38 As Label
    Friend WithEvents LBushu39 As Label
    Friend WithEvents LBushu40 As Label
    Friend WithEvents LBushu41 As Label
    Friend WithEvents LBushu42 As Label
    Friend WithEvents LBushu43 As Label
    Friend WithEvents LBushu44 As Label
    Friend WithEvents LBushu45 As Label
    Friend WithEvents LBushu46 As Label
    Friend WithEvents LBushu47 As Label
    Friend WithEvents LBushu48 As Label
    Friend WithEvents LBushu49 As Label
    Friend WithEvents LBushu50 As Label
    Friend WithEvents LBushu51 As Label
    Friend WithEvents LBushu52 As Label
    Friend WithEvents LBushu53 As Label
    Friend WithEvents LBushu54 As Label
    Friend WithEvents LBushu55 As Label
    Friend WithEvents LBushu56 As Label
    Friend WithEvents LBushu57 As Label
    Friend WithEvents LBushu58 As Label
    Friend WithEvents LBushu59 As Label
    Friend WithEvents LBushu60 As Label

    '214部首読み表示用ピクチャーボックス
    '214部首読み表示用ラベル

    '表示用ラベル（M1-M609)
    'Label配列
    'PictureBox配列
    'Double-Byte用ラベル配列
    'Hentai Kana用ラベル配列

    'ラベル・ピクチャ・コード2(点数分配列としてDim)→追加ラベル

    Friend WithEvents PictureBox12 As PictureBox
    ''' <summary>
    ''' PictureBox12 through PictureBox48 make 37 picture boxes. As WithEvents fields, any Handles
    ''' clauses follow whichever instance is assigned.
    ''' </summary>
    Friend WithEvents PictureBox13 As PictureBox
    Friend WithEvents PictureBox14 As PictureBox
    Friend WithEvents PictureBox15 As PictureBox
    Friend WithEvents PictureBox16 As PictureBox
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents PictureBox18 As PictureBox
    Friend WithEvents PictureBox19 As PictureBox
    Friend WithEvents PictureBox20 As PictureBox
    Friend WithEvents PictureBox21 As PictureBox
    Friend WithEvents PictureBox22 As PictureBox
    Friend WithEvents PictureBox23 As PictureBox
    Friend WithEvents PictureBox24 As PictureBox
    Friend WithEvents PictureBox25 As PictureBox
    Friend WithEvents PictureBox26 As PictureBox
    Friend WithEvents PictureBox27 As PictureBox
    Friend WithEvents PictureBox28 As PictureBox
    Friend WithEvents PictureBox29 As PictureBox
    Friend WithEvents PictureBox30 As PictureBox
    Friend WithEvents PictureBox31 As PictureBox
    Friend WithEvents PictureBox32 As PictureBox
    Friend WithEvents PictureBox33 As PictureBox
    Friend WithEvents PictureBox34 As PictureBox
    Friend WithEvents PictureBox35 As PictureBox
    Friend WithEvents PictureBox36 As PictureBox
    Friend WithEvents PictureBox37 As PictureBox
    Friend WithEvents PictureBox38 As PictureBox
    Friend WithEvents PictureBox39 As PictureBox
    Friend WithEvents PictureBox40 As PictureBox
    Friend WithEvents PictureBox41 As PictureBox
    Friend WithEvents PictureBox42 As PictureBox
    Friend WithEvents PictureBox43 As PictureBox
    Friend WithEvents PictureBox44 As PictureBox
    Friend WithEvents PictureBox45 As PictureBox
    Friend WithEvents PictureBox46 As PictureBox
    Friend WithEvents PictureBox47 As PictureBox
    Friend WithEvents PictureBox48 As PictureBox

    'ラベル・Dbyte・コード2(点数分配列としてDim)→追加ラベル
    Friend WithEvents LabelC53 As Label
    ''' <summary>
    ''' LabelC53 through LabelC60 make 8 labels, numbered to continue a longer LabelC sequence.
    ''' </summary>
    Friend WithEvents LabelC54 As Label
    Friend WithEvents LabelC55 As Label
    Friend WithEvents LabelC56 As Label
    Friend WithEvents LabelC57 As Label
    Friend WithEvents LabelC58 As Label
    Friend WithEvents LabelC59 As Label
    Friend WithEvents LabelC60 As Label

    ''' <summary>
    ''' LabelH1 through LabelH34 make 34 labels. The series begins at 1, unlike the LBushu,
    ''' PictureBox and LabelC blocks, which start partway through their numbering.
    ''' </summary>
    Friend WithEvents LabelH1 As Label
    Friend WithEvents LabelH2 As Label
    Friend WithEvents LabelH3 As Label
    Friend WithEvents LabelH4 As Label
    Friend WithEvents LabelH5 As Label
    Friend WithEvents LabelH6 As Label
    Friend WithEvents LabelH7 As Label
    Friend WithEvents LabelH8 As Label
    Friend WithEvents LabelH9 As Label
    Friend WithEvents LabelH10 As Label
    Friend WithEvents LabelH11 As Label
    Friend WithEvents LabelH12 As Label
    Friend WithEvents LabelH13 As Label
    Friend WithEvents LabelH14 As Label
    Friend WithEvents LabelH15 As Label
    Friend WithEvents LabelH16 As Label
    Friend WithEvents LabelH17 As Label
    Friend WithEvents LabelH18 As Label
    Friend WithEvents LabelH19 As Label
    Friend WithEvents LabelH20 As Label
    Friend WithEvents LabelH21 As Label
    Friend WithEvents LabelH22 As Label
    Friend WithEvents LabelH23 As Label
    Friend WithEvents LabelH24 As Label
    Friend WithEvents LabelH25 As Label
    Friend WithEvents LabelH26 As Label
    Friend WithEvents LabelH27 As Label
    Friend WithEvents LabelH28 As Label
    Friend WithEvents LabelH29 As Label
    Friend WithEvents LabelH30 As Label
    Friend WithEvents LabelH31 As Label
    Friend WithEvents LabelH32 As Label
    Friend WithEvents LabelH33 As Label
    Friend WithEvents LabelH34 As Label

    '表示用ラベル(CK1-本文表示用)
    'Label配列

    '部首用文字情報(0~)
    Private arrayBushu() As MJBushu
    'IVD用文字情報(0～)
    Private arrayIVD() As IVD
    'かな用文字情報(0～)
    Private arrayKana() As Kana
    'MJGJ(0～)
    Private arrayMJGJ() As MJGJ
    'BushuKakuYomi
    Private arrayBushuKakuYomi() As BushuKakuYomi

    'index
    '選択されたUCS等の値(一時保存用)
    '部首の総数
    '指定された総画数内の情報のindex
    '部首のindex

    '数値入力がされている場合に許可するアップダウンのフラグ
    'かな用INDEXテーブル(あいうえお順)
    'フォームがロードされた場合checkStart=True

    '異体字情報がらみ
    'フォントが存在するかどうかをcheckするフラグ

End Class
