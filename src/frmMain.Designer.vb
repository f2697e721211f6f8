<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtKeyCodes = New System.Windows.Forms.TextBox()
        Me.txtCNPinyin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTWPinyin = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CNPinyin"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "KeyCodes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTWPinyin)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtKeyCodes)
        Me.GroupBox1.Controls.Add(Me.txtCNPinyin)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(372, 98)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "contact@sample.example"
        '
        'txtKeyCodes
        '
        Me.txtKeyCodes.Location = New System.Drawing.Point(65, 69)
        Me.txtKeyCodes.MaxLength = 255
        Me.txtKeyCodes.Name = "txtKeyCodes"
        Me.txtKeyCodes.ReadOnly = True
        Me.txtKeyCodes.Size = New System.Drawing.Size(298, 21)
        Me.txtKeyCodes.TabIndex = 4
        '
        'txtCNPinyin
        '
        Me.txtCNPinyin.Location = New System.Drawing.Point(65, 14)
        Me.txtCNPinyin.MaxLength = 255
        Me.txtCNPinyin.Name = "txtCNPinyin"
        Me.txtCNPinyin.Size = New System.Drawing.Size(298, 21)
        Me.txtCNPinyin.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "TWPinyin"
        '
        'txtTWPinyin
        '
        Me.txtTWPinyin.Location = New System.Drawing.Point(65, 41)
        Me.txtTWPinyin.MaxLength = 255
        Me.txtTWPinyin.Name = "txtTWPinyin"
        Me.txtTWPinyin.ReadOnly = True
        Me.txtTWPinyin.Size = New System.Drawing.Size(298, 21)
        Me.txtTWPinyin.TabIndex = 6
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 105)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TWPinyinInputMethodConverter"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtKeyCodes As System.Windows.Forms.TextBox
    Friend WithEvents txtCNPinyin As System.Windows.Forms.TextBox
    Friend WithEvents txtTWPinyin As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
