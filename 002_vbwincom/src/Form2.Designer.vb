<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.IDC_PORTNAME = New System.Windows.Forms.ComboBox
        Me.IDC_BAUDRATE = New System.Windows.Forms.ComboBox
        Me.IDOK = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'IDC_PORTNAME
        '
        Me.IDC_PORTNAME.Location = New System.Drawing.Point(12, 12)
        Me.IDC_PORTNAME.Name = "IDC_PORTNAME"
        Me.IDC_PORTNAME.Size = New System.Drawing.Size(195, 20)
        Me.IDC_PORTNAME.TabIndex = 0
        '
        'IDC_BAUDRATE
        '
        Me.IDC_BAUDRATE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDC_BAUDRATE.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.IDC_BAUDRATE.Location = New System.Drawing.Point(12, 40)
        Me.IDC_BAUDRATE.Name = "IDC_BAUDRATE"
        Me.IDC_BAUDRATE.Size = New System.Drawing.Size(115, 20)
        Me.IDC_BAUDRATE.TabIndex = 1
        '
        'IDOK
        '
        Me.IDOK.Location = New System.Drawing.Point(143, 38)
        Me.IDOK.Name = "IDOK"
        Me.IDOK.Size = New System.Drawing.Size(64, 23)
        Me.IDOK.TabIndex = 2
        Me.IDOK.Text = "OK"
        Me.IDOK.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 72)
        Me.Controls.Add(Me.IDOK)
        Me.Controls.Add(Me.IDC_BAUDRATE)
        Me.Controls.Add(Me.IDC_PORTNAME)
        Me.Name = "Form2"
        Me.Text = "Setting"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IDC_PORTNAME As System.Windows.Forms.ComboBox
    Friend WithEvents IDC_BAUDRATE As System.Windows.Forms.ComboBox
    Friend WithEvents IDOK As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort

End Class
