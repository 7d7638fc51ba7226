' Holds Form1's state and its creation and disposal: font names and point sizes start from
' constants, fixed arrays hold labels and picture boxes, and plain fields keep selected strings,
' index counters and flags; the constructor runs InitializeComponent, and Dispose releases the
' components container before the base form.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim intSearchCount As Integer = 0

    Private intPoint As Integer = MANFONTSIZE
    Private intDicPoint As Integer = DICFONTSIZE

    Private checkWIN7 As Boolean = False

    Private intTabSelect As Integer = 0

    Private checkRelease As Boolean = False




    Public AJFont As String = AFONT


    Public MJFont As String = MFONT

    Public StandardFont As String = SFONT

    Public BushuFont As String = YFONT

    ''' <summary>
    ''' VB array bounds are upper indexes, so LBushu holds 216 labels (0 to 215) and both reading
    ''' arrays hold 120.
    ''' </summary>
    Private LBushu(215) As Label
    Private PBushuYomi(119) As PictureBox
    Private LBushuYomi(119) As Label

    ''' <summary>
    ''' Each of these four arrays has 60 slots, 0 through 59.
    ''' </summary>
    Private LL(59) As Label
    Private PB(59) As PictureBox
    Private LB(59) As Label

    Private LHentai(59) As Label

    ''' <summary>
    ''' LKana and KanaIndex both have 55 slots, 0 through 54, so an index into one also fits the
    ''' other.
    ''' </summary>
    Private LKana(54) As Label

    Private checkDicData As Boolean = False
    Dim index As Integer = 0
    Dim strSelectUCS As String = ""
    Dim strSelectLANBENEX As String = ""
    Dim strSelectUnicode As String = ""
    Dim strSelectMJ As String = ""
    Dim strSelectKoseki As String = ""
    Dim strSelectJuuki As String = ""

    Dim intLLIndex As Integer = 0
    Dim intHIndex As Integer = 0
    Dim intPBIndex As Integer = 0

    Dim intBushuCount As Integer = 0
    Dim minIntkaku As Integer = 0
    Dim maxIntkaku As Integer = 0

    Dim intBushuYomiCount As Integer = 0

    Dim intBushuIndex As Integer = 0
    Dim blComb As Boolean = False
    Dim intBushuYomiIndex As Integer = 0
    Dim blNumUpDown As Boolean = False

    Dim KanaIndex(54) As String
    Dim intKanaIndex As Integer = 0
    Private checkStart As Boolean = False
    Public blFontChar As Boolean = False
    Public strExpansionChar As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally runs MyBase.Dispose even if disposing the components throws.
        Try
            ' The components are disposed only when disposing is True, not when it is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
