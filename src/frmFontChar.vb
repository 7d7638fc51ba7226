''' <summary>
''' Copies text to the clipboard from a small secondary window: the character Form1 holds in
''' strExpansionChar, on a double-click of lbExpansion or the copy menu item, and this window's
''' title text as the MJ number. Closing the window sets Form1.blFontChar back to False. Every
''' handler catches its own exceptions and shows the message in a box.
''' </summary>
Public Class frmFontChar

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Private Sub frmFontChar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmFontChar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            '２画面目のフラグ(True:使用中)
            Form1.blFontChar = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lbExpansion_DoubleClick(sender As Object, e As EventArgs) Handles lbExpansion.DoubleClick, tsmCharCopy.Click
        Try

            ' The character comes from Form1, not from the list's selection, so the copy is
            ' whatever Form1 last stored.
            Dim strChar As String = Form1.strExpansionChar

            'コピー対象があるか
            If strChar <> "" Then

                ' dataObjectを作成する.
                Dim dataObject As DataObject = New DataObject()

                'コピー文字のセット
                If strChar.Length > 0 Then
                    dataObject.SetData(DataFormats.Text, strChar)
                End If

                'コピー実行
                Clipboard.SetDataObject(dataObject, True)

                ''通知メッセージ
                MessageBox.Show("コピーしました。", "文字コピー")

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the MJ number that Form1 put in this window's title.
    ''' </summary>
    Private Sub tsmMJNumberCopy_Click(sender As Object, e As EventArgs) Handles tsmMJNumberCopy.Click
        Try
            ' The whole title is copied as it stands.
            Dim strMJ As String = Me.Text
            If Not (strMJ = "") Then
                Dim data As New DataObject
                data.SetData(DataFormats.Text, strMJ)
                ' Passing True keeps the copied text on the clipboard after the application exits.
                Clipboard.SetDataObject(data, True)
                MessageBox.Show("コピーしました。", "MJ番号 コピー")
            Else
                ' An empty title leaves the clipboard untouched and only shows this notice.
                MessageBox.Show("MJ番号なし", "MJ番号 コピー")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
