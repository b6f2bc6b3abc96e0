<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.msMainMenue = New System.Windows.Forms.MenuStrip
        Me.tsmiAddBooks = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRentBooks = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiConfigUsers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiConfigSeries = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewSeries = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewAuthor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewPublisher = New System.Windows.Forms.ToolStripMenuItem
        Me.tvBookShelf = New frmTreeViewEX
        Me.tsmiAmazonOrder = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUpdateShelf = New System.Windows.Forms.ToolStripMenuItem
        Me.dgveBookShelf = New frmDataGridViewEX
        Me.tsBottomMenue = New System.Windows.Forms.StatusStrip
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CheckBackupTimeTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dgveBookShelf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msMainMenue
        '
        Me.msMainMenue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAddBooks, Me.tsmiDelete, Me.tsmiUpdateShelf, Me.tsmiRentBooks, Me.tsmiView, Me.tsmiConfig, Me.tsmiConfigUsers, Me.tsmiConfigSeries, Me.tsmiAmazonOrder})
        Me.msMainMenue.Name = "msMainMenue"
        Me.tsmiAddBooks.Name = "tsmiAddBooks"
        Me.tsmiAddBooks.Text = "書籍の追加"
        Me.tsmiConfig.Name = "tsmiConfig"
        Me.tsmiConfig.Text = "設定"
        Me.tsmiRentBooks.Name = "tsmiRentBooks"
        Me.tsmiRentBooks.Text = "貸出"
        Me.tsmiConfigUsers.Name = "tsmiConfigUsers"
        Me.tsmiConfigUsers.Text = "ユーザー設定"
        Me.tsmiConfigSeries.Name = "tsmiConfigSeries"
        Me.tsmiConfigSeries.Text = "シリーズ設定"
        Me.tsmiAmazonOrder.Name = "tsmiAmazonOrder"
        Me.tsmiAmazonOrder.Text = "Amazon注文履歴"
        Me.tsmiDelete.Name = "tsmiDelete"
        Me.tsmiDelete.Text = "削除"
        Me.tsmiUpdateShelf.Name = "tsmiUpdateShelf"
        Me.tsmiUpdateShelf.Text = "蔵書情報の更新"
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewSeries, Me.tsmiViewAuthor, Me.tsmiViewPublisher})
        Me.tsmiView.Name = "tsmiView"
        Me.tsmiView.Text = "表示"
        Me.tsmiViewSeries.Name = "tsmiViewSeries"
        Me.tsmiViewSeries.Text = "シリーズ"
        Me.tsmiViewAuthor.Name = "tsmiViewAuthor"
        Me.tsmiViewAuthor.Text = "著者"
        Me.tsmiViewPublisher.Name = "tsmiViewPublisher"
        Me.tsmiViewPublisher.Text = "出版社"
        '
        'tvBookShelf
        '
        Me.tvBookShelf.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvBookShelf.Name = "tvBookShelf"
        Me.tvBookShelf.Width = 220
        '
        'dgveBookShelf
        '
        Me.dgveBookShelf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgveBookShelf.Name = "dgveBookShelf"
        Me.dgveBookShelf.ReadOnly = True
        Me.dgveBookShelf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tsBottomMenue
        '
        Me.tsBottomMenue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus})
        Me.tsBottomMenue.Name = "tsBottomMenue"
        Me.tslStatus.Name = "tslStatus"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "BookShelf"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.dgveBookShelf)
        Me.Controls.Add(Me.tvBookShelf)
        Me.Controls.Add(Me.tsBottomMenue)
        Me.Controls.Add(Me.msMainMenue)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMainMenue
        Me.Name = "frmMain"
        Me.Text = "BookShelf"
        CType(Me.dgveBookShelf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMainMenue As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiAddBooks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRentBooks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiConfigUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiConfigSeries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewSeries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewAuthor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewPublisher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvBookShelf As frmTreeViewEX
    Friend WithEvents tsmiAmazonOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdateShelf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgveBookShelf As frmDataGridViewEX
    Friend WithEvents tsBottomMenue As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents CheckBackupTimeTimer As System.Windows.Forms.Timer
End Class
