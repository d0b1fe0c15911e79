<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LoadDB_Button As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BackUPDB_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents wait As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LoadDB_Button = New System.Windows.Forms.Button()
        Me.BackUPDB_Button = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.wait = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LoadDB_Button
        '
        Me.LoadDB_Button.Location = New System.Drawing.Point(56, 64)
        Me.LoadDB_Button.Name = "LoadDB_Button"
        Me.LoadDB_Button.Size = New System.Drawing.Size(112, 40)
        Me.LoadDB_Button.TabIndex = 0
        Me.LoadDB_Button.Text = "LoadDB"
        '
        'BackUPDB_Button
        '
        Me.BackUPDB_Button.Location = New System.Drawing.Point(200, 64)
        Me.BackUPDB_Button.Name = "BackUPDB_Button"
        Me.BackUPDB_Button.Size = New System.Drawing.Size(112, 40)
        Me.BackUPDB_Button.TabIndex = 1
        Me.BackUPDB_Button.Text = "BackUPDB"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 32)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "MenuMaker DB Service"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wait
        '
        Me.wait.Location = New System.Drawing.Point(88, 120)
        Me.wait.Name = "wait"
        Me.wait.Size = New System.Drawing.Size(200, 24)
        Me.wait.TabIndex = 3
        Me.wait.Text = "Please wait..."
        Me.wait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.wait.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 150)
        Me.Controls.Add(Me.wait)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BackUPDB_Button)
        Me.Controls.Add(Me.LoadDB_Button)
        Me.Name = "Form1"
        Me.Text = "MenuMaker DB Service"
        Me.ResumeLayout(False)

    End Sub

End Class
