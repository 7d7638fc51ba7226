<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFontChar
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタは使用しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFontChar))
        Me.lbExpansion = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCharCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMJNumberCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbExpansion
        '
        Me.lbExpansion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbExpansion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbExpansion.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lbExpansion.Font = New System.Drawing.Font("IPAmj明朝", 220.0!)
        Me.lbExpansion.Location = New System.Drawing.Point(0, 0)
        Me.lbExpansion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbExpansion.Name = "lbExpansion"
        Me.lbExpansion.Size = New System.Drawing.Size(425, 342)
        Me.lbExpansion.TabIndex = 0
        Me.lbExpansion.Text = "国"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCharCopy, Me.tsmMJNumberCopy})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(183, 70)
        '
        'tsmCharCopy
        '
        Me.tsmCharCopy.Name = "tsmCharCopy"
        Me.tsmCharCopy.Size = New System.Drawing.Size(182, 22)
        Me.tsmCharCopy.Text = "コピー"
        '
        'tsmMJNumberCopy
        '
        Me.tsmMJNumberCopy.Name = "tsmMJNumberCopy"
        Me.tsmMJNumberCopy.Size = New System.Drawing.Size(182, 22)
        Me.tsmMJNumberCopy.Text = "コピー(MJ文字図形名)"
        '
        'frmFontChar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 341)
        Me.Controls.Add(Me.lbExpansion)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFontChar"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "FontChar"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbExpansion As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmCharCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMJNumberCopy As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
