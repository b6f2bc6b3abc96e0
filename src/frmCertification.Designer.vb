<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCertification
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.wbBrawser = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbBrawser
        '
        Me.wbBrawser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbBrawser.Location = New System.Drawing.Point(0, 0)
        Me.wbBrawser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBrawser.Name = "wbBrawser"
        Me.wbBrawser.ScriptErrorsSuppressed = True
        Me.wbBrawser.Size = New System.Drawing.Size(481, 389)
        Me.wbBrawser.TabIndex = 0
        Me.wbBrawser.Url = New System.Uri(AmazonURLClass.DefaultCertificationURL, System.UriKind.Absolute)
        '
        'frmCertification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 389)
        Me.Controls.Add(Me.wbBrawser)
        Me.Name = "frmCertification"
        Me.Text = "認証"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbBrawser As System.Windows.Forms.WebBrowser
End Class
