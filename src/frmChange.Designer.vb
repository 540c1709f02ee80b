<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChange))
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnOpenFileDialog = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.lblOutPut = New System.Windows.Forms.Label()
        Me.btnOpenFolderDialog = New System.Windows.Forms.Button()
        Me.ofdFileFromExtraSystem = New System.Windows.Forms.OpenFileDialog()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.txtFolderName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnEnd
        '
        Me.btnEnd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnEnd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnEnd.Location = New System.Drawing.Point(307, 120)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(140, 27)
        Me.btnEnd.TabIndex = 9
        Me.btnEnd.Text = "終　了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnChange.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnChange.Location = New System.Drawing.Point(152, 120)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(140, 27)
        Me.btnChange.TabIndex = 7
        Me.btnChange.Text = "変　換"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnOpenFileDialog
        '
        Me.btnOpenFileDialog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOpenFileDialog.Location = New System.Drawing.Point(453, 28)
        Me.btnOpenFileDialog.Name = "btnOpenFileDialog"
        Me.btnOpenFileDialog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOpenFileDialog.Size = New System.Drawing.Size(28, 23)
        Me.btnOpenFileDialog.TabIndex = 8
        Me.btnOpenFileDialog.Text = "…"
        Me.btnOpenFileDialog.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpenFileDialog.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(-93, 109)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName.Size = New System.Drawing.Size(81, 12)
        Me.lblFileName.TabIndex = 4
        Me.lblFileName.Text = "入力ファイル名："
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(-6, -3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(501, 19)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "変換ファイル指定"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInput
        '
        Me.lblInput.AutoSize = True
        Me.lblInput.Location = New System.Drawing.Point(12, 35)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInput.Size = New System.Drawing.Size(81, 12)
        Me.lblInput.TabIndex = 10
        Me.lblInput.Text = "入力ファイル名："
        '
        'lblOutPut
        '
        Me.lblOutPut.AutoSize = True
        Me.lblOutPut.Location = New System.Drawing.Point(12, 83)
        Me.lblOutPut.Name = "lblOutPut"
        Me.lblOutPut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutPut.Size = New System.Drawing.Size(82, 12)
        Me.lblOutPut.TabIndex = 13
        Me.lblOutPut.Text = "出力先フォルダ："
        '
        'btnOpenFolderDialog
        '
        Me.btnOpenFolderDialog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOpenFolderDialog.Location = New System.Drawing.Point(453, 76)
        Me.btnOpenFolderDialog.Name = "btnOpenFolderDialog"
        Me.btnOpenFolderDialog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOpenFolderDialog.Size = New System.Drawing.Size(28, 23)
        Me.btnOpenFolderDialog.TabIndex = 12
        Me.btnOpenFolderDialog.Text = "…"
        Me.btnOpenFolderDialog.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpenFolderDialog.UseVisualStyleBackColor = True
        '
        'ofdFileFromExtraSystem
        '
        Me.ofdFileFromExtraSystem.FileName = "objOpenFileDialog"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(99, 32)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(348, 19)
        Me.txtFileName.TabIndex = 14
        '
        'txtFolderName
        '
        Me.txtFolderName.Location = New System.Drawing.Point(99, 80)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Size = New System.Drawing.Size(348, 19)
        Me.txtFolderName.TabIndex = 15
        '
        'frmChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(490, 160)
        Me.Controls.Add(Me.txtFolderName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.lblOutPut)
        Me.Controls.Add(Me.btnOpenFolderDialog)
        Me.Controls.Add(Me.lblInput)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnOpenFileDialog)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "被保険者証記号・番号変換ツール"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnOpenFileDialog As System.Windows.Forms.Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents lblOutPut As System.Windows.Forms.Label
    Friend WithEvents btnOpenFolderDialog As System.Windows.Forms.Button
    Friend WithEvents ofdFileFromExtraSystem As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents txtFolderName As System.Windows.Forms.TextBox
End Class
