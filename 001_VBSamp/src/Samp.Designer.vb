<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Samp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Samp))
        Me.Cancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBoard = New System.Windows.Forms.ComboBox
        Me.LPort4 = New System.Windows.Forms.Label
        Me.LPort3 = New System.Windows.Forms.Label
        Me.LPort2 = New System.Windows.Forms.Label
        Me.LPort1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LCable = New System.Windows.Forms.Label
        Me.LBoard = New System.Windows.Forms.Label
        Me.CCom = New System.Windows.Forms.ComboBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        resources.ApplyResources(Me.Cancel, "Cancel")
        Me.Cancel.Name = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.CBoard)
        Me.GroupBox3.Controls.Add(Me.LPort4)
        Me.GroupBox3.Controls.Add(Me.LPort3)
        Me.GroupBox3.Controls.Add(Me.LPort2)
        Me.GroupBox3.Controls.Add(Me.LPort1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CBoard
        '
        Me.CBoard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoard.FormattingEnabled = True
        resources.ApplyResources(Me.CBoard, "CBoard")
        Me.CBoard.Name = "CBoard"
        '
        'LPort4
        '
        resources.ApplyResources(Me.LPort4, "LPort4")
        Me.LPort4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LPort4.Name = "LPort4"
        '
        'LPort3
        '
        resources.ApplyResources(Me.LPort3, "LPort3")
        Me.LPort3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LPort3.Name = "LPort3"
        '
        'LPort2
        '
        resources.ApplyResources(Me.LPort2, "LPort2")
        Me.LPort2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LPort2.Name = "LPort2"
        '
        'LPort1
        '
        resources.ApplyResources(Me.LPort1, "LPort1")
        Me.LPort1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LPort1.Name = "LPort1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.LCable)
        Me.GroupBox1.Controls.Add(Me.LBoard)
        Me.GroupBox1.Controls.Add(Me.CCom)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'LCable
        '
        resources.ApplyResources(Me.LCable, "LCable")
        Me.LCable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LCable.Name = "LCable"
        '
        'LBoard
        '
        resources.ApplyResources(Me.LBoard, "LBoard")
        Me.LBoard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBoard.Name = "LBoard"
        '
        'CCom
        '
        Me.CCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CCom.FormattingEnabled = True
        resources.ApplyResources(Me.CCom, "CCom")
        Me.CCom.Name = "CCom"
        '
        'Samp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Samp"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBoard As System.Windows.Forms.ComboBox
    Friend WithEvents LPort4 As System.Windows.Forms.Label
    Friend WithEvents LPort3 As System.Windows.Forms.Label
    Friend WithEvents LPort2 As System.Windows.Forms.Label
    Friend WithEvents LPort1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LCable As System.Windows.Forms.Label
    Friend WithEvents LBoard As System.Windows.Forms.Label
    Friend WithEvents CCom As System.Windows.Forms.ComboBox

End Class
