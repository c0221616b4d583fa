<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlobResult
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBlobNo = New System.Windows.Forms.TextBox
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.btnExitForm = New System.Windows.Forms.Button
        Me.btnChildBlob = New System.Windows.Forms.Button
        Me.btnSiblingBlob = New System.Windows.Forms.Button
        Me.btnPeriphry = New System.Windows.Forms.Button
        Me.btnParentBlob = New System.Windows.Forms.Button
        Me.btnBlobPaint = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Blob番号"
        '
        'txtBlobNo
        '
        Me.txtBlobNo.Location = New System.Drawing.Point(111, 12)
        Me.txtBlobNo.Name = "txtBlobNo"
        Me.txtBlobNo.ReadOnly = True
        Me.txtBlobNo.Size = New System.Drawing.Size(84, 19)
        Me.txtBlobNo.TabIndex = 1
        '
        'txtResult
        '
        Me.txtResult.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtResult.Location = New System.Drawing.Point(12, 41)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(246, 288)
        Me.txtResult.TabIndex = 2
        '
        'btnExitForm
        '
        Me.btnExitForm.Location = New System.Drawing.Point(12, 335)
        Me.btnExitForm.Name = "btnExitForm"
        Me.btnExitForm.Size = New System.Drawing.Size(57, 39)
        Me.btnExitForm.TabIndex = 3
        Me.btnExitForm.Text = "終了"
        Me.btnExitForm.UseVisualStyleBackColor = True
        '
        'btnChildBlob
        '
        Me.btnChildBlob.Location = New System.Drawing.Point(138, 335)
        Me.btnChildBlob.Name = "btnChildBlob"
        Me.btnChildBlob.Size = New System.Drawing.Size(57, 39)
        Me.btnChildBlob.TabIndex = 4
        Me.btnChildBlob.Text = "子Blob"
        Me.btnChildBlob.UseVisualStyleBackColor = True
        '
        'btnSiblingBlob
        '
        Me.btnSiblingBlob.Location = New System.Drawing.Point(201, 335)
        Me.btnSiblingBlob.Name = "btnSiblingBlob"
        Me.btnSiblingBlob.Size = New System.Drawing.Size(57, 39)
        Me.btnSiblingBlob.TabIndex = 5
        Me.btnSiblingBlob.Text = "兄弟Blob"
        Me.btnSiblingBlob.UseVisualStyleBackColor = True
        '
        'btnPeriphry
        '
        Me.btnPeriphry.Location = New System.Drawing.Point(12, 380)
        Me.btnPeriphry.Name = "btnPeriphry"
        Me.btnPeriphry.Size = New System.Drawing.Size(120, 39)
        Me.btnPeriphry.TabIndex = 6
        Me.btnPeriphry.Text = "Periphry"
        Me.btnPeriphry.UseVisualStyleBackColor = True
        '
        'btnParentBlob
        '
        Me.btnParentBlob.Location = New System.Drawing.Point(75, 335)
        Me.btnParentBlob.Name = "btnParentBlob"
        Me.btnParentBlob.Size = New System.Drawing.Size(57, 39)
        Me.btnParentBlob.TabIndex = 7
        Me.btnParentBlob.Text = "親Blob"
        Me.btnParentBlob.UseVisualStyleBackColor = True
        '
        'btnBlobPaint
        '
        Me.btnBlobPaint.Location = New System.Drawing.Point(138, 380)
        Me.btnBlobPaint.Name = "btnBlobPaint"
        Me.btnBlobPaint.Size = New System.Drawing.Size(120, 39)
        Me.btnBlobPaint.TabIndex = 8
        Me.btnBlobPaint.Text = "Blob Paint"
        Me.btnBlobPaint.UseVisualStyleBackColor = True
        '
        'frmBlobResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 430)
        Me.Controls.Add(Me.btnBlobPaint)
        Me.Controls.Add(Me.btnParentBlob)
        Me.Controls.Add(Me.btnPeriphry)
        Me.Controls.Add(Me.btnSiblingBlob)
        Me.Controls.Add(Me.btnChildBlob)
        Me.Controls.Add(Me.btnExitForm)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.txtBlobNo)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmBlobResult"
        Me.Text = "結果"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBlobNo As System.Windows.Forms.TextBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents btnExitForm As System.Windows.Forms.Button
    Friend WithEvents btnChildBlob As System.Windows.Forms.Button
    Friend WithEvents btnSiblingBlob As System.Windows.Forms.Button
    Friend WithEvents btnPeriphry As System.Windows.Forms.Button
    Friend WithEvents btnParentBlob As System.Windows.Forms.Button
    Friend WithEvents btnBlobPaint As System.Windows.Forms.Button
End Class
