<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfigUsers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigUsers))
        Me.dgvUserDatas = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd_OK = New System.Windows.Forms.Button
        Me.cmd_Apply = New System.Windows.Forms.Button
        Me.cmd_Cancel = New System.Windows.Forms.Button
        CType(Me.dgvUserDatas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvUserDatas
        '
        Me.dgvUserDatas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserDatas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dgvUserDatas.Location = New System.Drawing.Point(12, 12)
        Me.dgvUserDatas.Name = "dgvUserDatas"
        Me.dgvUserDatas.RowTemplate.Height = 21
        Me.dgvUserDatas.Size = New System.Drawing.Size(249, 335)
        Me.dgvUserDatas.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "学籍番号"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "ユーザー名"
        Me.Column2.Name = "Column2"
        '
        'cmd_OK
        '
        Me.cmd_OK.Location = New System.Drawing.Point(105, 353)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(75, 23)
        Me.cmd_OK.TabIndex = 1
        Me.cmd_OK.Text = "OK"
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'cmd_Apply
        '
        Me.cmd_Apply.Location = New System.Drawing.Point(186, 353)
        Me.cmd_Apply.Name = "cmd_Apply"
        Me.cmd_Apply.Size = New System.Drawing.Size(75, 23)
        Me.cmd_Apply.TabIndex = 2
        Me.cmd_Apply.Text = "適応"
        Me.cmd_Apply.UseVisualStyleBackColor = True
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.Location = New System.Drawing.Point(24, 353)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.cmd_Cancel.TabIndex = 3
        Me.cmd_Cancel.Text = "キャンセル"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'ConfigUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 388)
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Apply)
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.dgvUserDatas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConfigUsers"
        Me.ShowInTaskbar = False
        Me.Text = "ユーザー設定"
        CType(Me.dgvUserDatas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvUserDatas As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents cmd_Apply As System.Windows.Forms.Button
    Friend WithEvents cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
