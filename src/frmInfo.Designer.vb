Partial Public Class frmInfo
    Inherits System.Windows.Forms.Form

    ' フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblHowto As System.Windows.Forms.Label
    Friend WithEvents llblHP As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInfo))
        Me.llblHP = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lblHowto = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'llblHP
        '
        Me.llblHP.Location = New System.Drawing.Point(16, 72)
        Me.llblHP.Name = "llblHP"
        Me.llblHP.Size = New System.Drawing.Size(152, 24)
        Me.llblHP.TabIndex = 0
        Me.llblHP.TabStop = True
        Me.llblHP.Text = "http://cydaren.example/"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(264, 312)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "閉じる(&C)"
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(16, 16)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(320, 56)
        Me.lblInfo.TabIndex = 2
        '
        'lblHowto
        '
        Me.lblHowto.Location = New System.Drawing.Point(16, 104)
        Me.lblHowto.Name = "lblHowto"
        Me.lblHowto.Size = New System.Drawing.Size(328, 200)
        Me.lblHowto.TabIndex = 3
        '
        'frmInfo
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(368, 344)
        Me.Controls.Add(Me.lblHowto)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.llblHP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

End Class
