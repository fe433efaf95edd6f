<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optData4 = New System.Windows.Forms.RadioButton
        Me.optData3 = New System.Windows.Forms.RadioButton
        Me.optData2 = New System.Windows.Forms.RadioButton
        Me.optData1 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSansyo = New System.Windows.Forms.Button
        Me.txtForderName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optData4)
        Me.GroupBox1.Controls.Add(Me.optData3)
        Me.GroupBox1.Controls.Add(Me.optData2)
        Me.GroupBox1.Controls.Add(Me.optData1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdSansyo)
        Me.GroupBox1.Controls.Add(Me.txtForderName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(524, 277)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "仕様設定"
        '
        'optData4
        '
        Me.optData4.AutoSize = True
        Me.optData4.Location = New System.Drawing.Point(30, 238)
        Me.optData4.Name = "optData4"
        Me.optData4.Size = New System.Drawing.Size(252, 19)
        Me.optData4.TabIndex = 7
        Me.optData4.TabStop = True
        Me.optData4.Text = "診療行為は、検査と手術データを保存"
        Me.optData4.UseVisualStyleBackColor = True
        Me.optData4.Visible = False
        '
        'optData3
        '
        Me.optData3.AutoSize = True
        Me.optData3.Location = New System.Drawing.Point(30, 213)
        Me.optData3.Name = "optData3"
        Me.optData3.Size = New System.Drawing.Size(238, 19)
        Me.optData3.TabIndex = 6
        Me.optData3.TabStop = True
        Me.optData3.Text = "診療行為は、検査データのみを保存"
        Me.optData3.UseVisualStyleBackColor = True
        Me.optData3.Visible = False
        '
        'optData2
        '
        Me.optData2.AutoSize = True
        Me.optData2.Location = New System.Drawing.Point(30, 188)
        Me.optData2.Name = "optData2"
        Me.optData2.Size = New System.Drawing.Size(238, 19)
        Me.optData2.TabIndex = 5
        Me.optData2.TabStop = True
        Me.optData2.Text = "診療行為は、手術データのみを保存"
        Me.optData2.UseVisualStyleBackColor = True
        Me.optData2.Visible = False
        '
        'optData1
        '
        Me.optData1.AutoSize = True
        Me.optData1.Location = New System.Drawing.Point(30, 163)
        Me.optData1.Name = "optData1"
        Me.optData1.Size = New System.Drawing.Size(183, 19)
        Me.optData1.TabIndex = 4
        Me.optData1.TabStop = True
        Me.optData1.Text = "診療データは全て保存する"
        Me.optData1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "保存するデータ"
        '
        'cmdSansyo
        '
        Me.cmdSansyo.Location = New System.Drawing.Point(439, 82)
        Me.cmdSansyo.Name = "cmdSansyo"
        Me.cmdSansyo.Size = New System.Drawing.Size(77, 33)
        Me.cmdSansyo.TabIndex = 2
        Me.cmdSansyo.Text = "参照(&B)"
        Me.cmdSansyo.UseVisualStyleBackColor = True
        '
        'txtForderName
        '
        Me.txtForderName.BackColor = System.Drawing.Color.White
        Me.txtForderName.Location = New System.Drawing.Point(19, 47)
        Me.txtForderName.Name = "txtForderName"
        Me.txtForderName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtForderName.OutBackColor = System.Drawing.Color.White
        Me.txtForderName.Size = New System.Drawing.Size(498, 22)
        Me.txtForderName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "データの保存フォルダー"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(547, 15)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 45)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(547, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 45)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "キャンセル"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 304)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "オプション"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optData2 As System.Windows.Forms.RadioButton
    Friend WithEvents optData1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSansyo As System.Windows.Forms.Button
    Friend WithEvents txtForderName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents optData4 As System.Windows.Forms.RadioButton
    Friend WithEvents optData3 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
