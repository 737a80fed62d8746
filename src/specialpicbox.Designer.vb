<System.Drawing.ToolboxBitmapAttribute(GetType(specialpicbox), "specialpicbox.ico")> _
Partial Class specialpicbox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(specialpicbox))
        Me.checkbox = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'checkbox
        '
        Me.checkbox.Location = New System.Drawing.Point(0, 40)
        Me.checkbox.Name = "checkbox"
        Me.checkbox.Size = New System.Drawing.Size(56, 24)
        Me.checkbox.TabIndex = 0
        Me.checkbox.Text = "Block"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'specialpicbox
        '
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.checkbox)
        Me.Name = "specialpicbox"
        Me.Size = New System.Drawing.Size(56, 64)
        Me.ResumeLayout(False)

    End Sub

End Class
