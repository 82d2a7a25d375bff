<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceTestForm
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ButtonViewCacheFolder = New System.Windows.Forms.Button()
        Me.ButtonViewCacheFile = New System.Windows.Forms.Button()
        Me.TextBoxCacheFolderPath = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(48, 18)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(191, 19)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Service is RUNNING"
        '
        'ButtonViewCacheFolder
        '
        Me.ButtonViewCacheFolder.Location = New System.Drawing.Point(12, 52)
        Me.ButtonViewCacheFolder.Name = "ButtonViewCacheFolder"
        Me.ButtonViewCacheFolder.Size = New System.Drawing.Size(116, 23)
        Me.ButtonViewCacheFolder.TabIndex = 1
        Me.ButtonViewCacheFolder.Text = "View Cache Folder"
        Me.ButtonViewCacheFolder.UseVisualStyleBackColor = True
        '
        'ButtonViewCacheFile
        '
        Me.ButtonViewCacheFile.Location = New System.Drawing.Point(12, 81)
        Me.ButtonViewCacheFile.Name = "ButtonViewCacheFile"
        Me.ButtonViewCacheFile.Size = New System.Drawing.Size(116, 23)
        Me.ButtonViewCacheFile.TabIndex = 2
        Me.ButtonViewCacheFile.Text = "View Cache File"
        Me.ButtonViewCacheFile.UseVisualStyleBackColor = True
        '
        'TextBoxCacheFolderPath
        '
        Me.TextBoxCacheFolderPath.Location = New System.Drawing.Point(12, 110)
        Me.TextBoxCacheFolderPath.Name = "TextBoxCacheFolderPath"
        Me.TextBoxCacheFolderPath.Size = New System.Drawing.Size(408, 19)
        Me.TextBoxCacheFolderPath.TabIndex = 3
        '
        'ServiceTestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 139)
        Me.Controls.Add(Me.TextBoxCacheFolderPath)
        Me.Controls.Add(Me.ButtonViewCacheFile)
        Me.Controls.Add(Me.ButtonViewCacheFolder)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ServiceTestForm"
        Me.Text = "ServiceTestForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ButtonViewCacheFolder As System.Windows.Forms.Button
    Friend WithEvents ButtonViewCacheFile As System.Windows.Forms.Button
    Friend WithEvents TextBoxCacheFolderPath As System.Windows.Forms.TextBox
End Class
