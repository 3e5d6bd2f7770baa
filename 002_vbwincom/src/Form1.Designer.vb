<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.IDB_CONNECT = New System.Windows.Forms.Button
        Me.IDB_DISCONNECT = New System.Windows.Forms.Button
        Me.IDCANCEL = New System.Windows.Forms.Button
        Me.IDB_SETTING = New System.Windows.Forms.Button
        Me.IDB_TXDATA = New System.Windows.Forms.Button
        Me.Pic_Info = New System.Windows.Forms.PictureBox
        Me.IDS_STATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.IDS_TXSIZE = New System.Windows.Forms.Label
        Me.IDS_RXSIZE = New System.Windows.Forms.Label
        Me.IDS_RXDATA = New System.Windows.Forms.Label
        Me.IDE_TXDATA = New System.Windows.Forms.TextBox
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        CType(Me.Pic_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IDB_CONNECT
        '
        Me.IDB_CONNECT.Location = New System.Drawing.Point(13, 167)
        Me.IDB_CONNECT.Name = "IDB_CONNECT"
        Me.IDB_CONNECT.Size = New System.Drawing.Size(63, 23)
        Me.IDB_CONNECT.TabIndex = 0
        Me.IDB_CONNECT.Text = "Connect"
        Me.IDB_CONNECT.UseVisualStyleBackColor = True
        '
        'IDB_DISCONNECT
        '
        Me.IDB_DISCONNECT.Location = New System.Drawing.Point(13, 196)
        Me.IDB_DISCONNECT.Name = "IDB_DISCONNECT"
        Me.IDB_DISCONNECT.Size = New System.Drawing.Size(64, 23)
        Me.IDB_DISCONNECT.TabIndex = 1
        Me.IDB_DISCONNECT.Text = "Disconnect"
        Me.IDB_DISCONNECT.UseVisualStyleBackColor = True
        '
        'IDCANCEL
        '
        Me.IDCANCEL.Location = New System.Drawing.Point(151, 196)
        Me.IDCANCEL.Name = "IDCANCEL"
        Me.IDCANCEL.Size = New System.Drawing.Size(58, 23)
        Me.IDCANCEL.TabIndex = 2
        Me.IDCANCEL.Text = "Cancel"
        Me.IDCANCEL.UseVisualStyleBackColor = True
        '
        'IDB_SETTING
        '
        Me.IDB_SETTING.Location = New System.Drawing.Point(81, 196)
        Me.IDB_SETTING.Name = "IDB_SETTING"
        Me.IDB_SETTING.Size = New System.Drawing.Size(64, 23)
        Me.IDB_SETTING.TabIndex = 3
        Me.IDB_SETTING.Text = "Setting"
        Me.IDB_SETTING.UseVisualStyleBackColor = True
        '
        'IDB_TXDATA
        '
        Me.IDB_TXDATA.Location = New System.Drawing.Point(81, 167)
        Me.IDB_TXDATA.Name = "IDB_TXDATA"
        Me.IDB_TXDATA.Size = New System.Drawing.Size(64, 23)
        Me.IDB_TXDATA.TabIndex = 4
        Me.IDB_TXDATA.Text = "Send"
        Me.IDB_TXDATA.UseVisualStyleBackColor = True
        '
        'Pic_Info
        '
        Me.Pic_Info.Location = New System.Drawing.Point(193, 225)
        Me.Pic_Info.Name = "Pic_Info"
        Me.Pic_Info.Size = New System.Drawing.Size(16, 12)
        Me.Pic_Info.TabIndex = 5
        Me.Pic_Info.TabStop = False
        '
        'IDS_STATUS
        '
        Me.IDS_STATUS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IDS_STATUS.Location = New System.Drawing.Point(12, 224)
        Me.IDS_STATUS.Name = "IDS_STATUS"
        Me.IDS_STATUS.Size = New System.Drawing.Size(175, 15)
        Me.IDS_STATUS.TabIndex = 6
        Me.IDS_STATUS.Text = "IDS_STATUS "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "RxData"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "TxData"
        '
        'IDS_TXSIZE
        '
        Me.IDS_TXSIZE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IDS_TXSIZE.Location = New System.Drawing.Point(60, 3)
        Me.IDS_TXSIZE.Name = "IDS_TXSIZE"
        Me.IDS_TXSIZE.Size = New System.Drawing.Size(67, 14)
        Me.IDS_TXSIZE.TabIndex = 10
        '
        'IDS_RXSIZE
        '
        Me.IDS_RXSIZE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IDS_RXSIZE.Location = New System.Drawing.Point(61, 40)
        Me.IDS_RXSIZE.Name = "IDS_RXSIZE"
        Me.IDS_RXSIZE.Size = New System.Drawing.Size(68, 14)
        Me.IDS_RXSIZE.TabIndex = 9
        '
        'IDS_RXDATA
        '
        Me.IDS_RXDATA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IDS_RXDATA.Location = New System.Drawing.Point(14, 64)
        Me.IDS_RXDATA.Name = "IDS_RXDATA"
        Me.IDS_RXDATA.Size = New System.Drawing.Size(195, 100)
        Me.IDS_RXDATA.TabIndex = 11
        '
        'IDE_TXDATA
        '
        Me.IDE_TXDATA.Location = New System.Drawing.Point(14, 18)
        Me.IDE_TXDATA.Name = "IDE_TXDATA"
        Me.IDE_TXDATA.Size = New System.Drawing.Size(195, 19)
        Me.IDE_TXDATA.TabIndex = 12
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 248)
        Me.Controls.Add(Me.IDE_TXDATA)
        Me.Controls.Add(Me.IDS_RXDATA)
        Me.Controls.Add(Me.IDS_TXSIZE)
        Me.Controls.Add(Me.IDS_RXSIZE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.IDS_STATUS)
        Me.Controls.Add(Me.Pic_Info)
        Me.Controls.Add(Me.IDB_TXDATA)
        Me.Controls.Add(Me.IDB_SETTING)
        Me.Controls.Add(Me.IDCANCEL)
        Me.Controls.Add(Me.IDB_DISCONNECT)
        Me.Controls.Add(Me.IDB_CONNECT)
        Me.Name = "Form1"
        Me.Text = "Terminal"
        CType(Me.Pic_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IDB_CONNECT As System.Windows.Forms.Button
    Friend WithEvents IDB_DISCONNECT As System.Windows.Forms.Button
    Friend WithEvents IDCANCEL As System.Windows.Forms.Button
    Friend WithEvents IDB_SETTING As System.Windows.Forms.Button
    Friend WithEvents IDB_TXDATA As System.Windows.Forms.Button
    Friend WithEvents Pic_Info As System.Windows.Forms.PictureBox
    Friend WithEvents IDS_STATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IDS_TXSIZE As System.Windows.Forms.Label
    Friend WithEvents IDS_RXSIZE As System.Windows.Forms.Label
    Friend WithEvents IDS_RXDATA As System.Windows.Forms.Label
    Friend WithEvents IDE_TXDATA As System.Windows.Forms.TextBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort

End Class
