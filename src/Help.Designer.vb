Partial Class Help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.LinkLabel
    Friend WithEvents l3 As System.Windows.Forms.LinkLabel
    Friend WithEvents l4 As System.Windows.Forms.LinkLabel
    Friend WithEvents l5 As System.Windows.Forms.LinkLabel
    Friend WithEvents l1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents l6 As System.Windows.Forms.LinkLabel
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents txt As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Help))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.LinkLabel()
        Me.l3 = New System.Windows.Forms.LinkLabel()
        Me.l4 = New System.Windows.Forms.LinkLabel()
        Me.l5 = New System.Windows.Forms.LinkLabel()
        Me.l1 = New System.Windows.Forms.LinkLabel()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.LinkLabel()
        Me.OK = New System.Windows.Forms.Button()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-8, 168)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(392, 216)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(112, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 37)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Help Topics"
        '
        'l2
        '
        Me.l2.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.l2.LinkColor = System.Drawing.Color.Blue
        Me.l2.Location = New System.Drawing.Point(120, 96)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(112, 24)
        Me.l2.TabIndex = 6
        Me.l2.TabStop = True
        Me.l2.Text = "24 Hour Clock"
        '
        'l3
        '
        Me.l3.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.l3.LinkColor = System.Drawing.Color.Blue
        Me.l3.Location = New System.Drawing.Point(120, 136)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(176, 40)
        Me.l3.TabIndex = 7
        Me.l3.TabStop = True
        Me.l3.Text = "Execution Method, (""In"" and ""At"" Options)"
        '
        'l4
        '
        Me.l4.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.l4.LinkColor = System.Drawing.Color.Blue
        Me.l4.Location = New System.Drawing.Point(120, 192)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(80, 24)
        Me.l4.TabIndex = 8
        Me.l4.TabStop = True
        Me.l4.Text = "Functions"
        '
        'l5
        '
        Me.l5.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.l5.LinkColor = System.Drawing.Color.Blue
        Me.l5.Location = New System.Drawing.Point(120, 232)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(128, 24)
        Me.l5.TabIndex = 9
        Me.l5.TabStop = True
        Me.l5.Text = "Time, (HH) (MM)"
        '
        'l1
        '
        Me.l1.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.l1.LinkColor = System.Drawing.Color.Blue
        Me.l1.Location = New System.Drawing.Point(120, 48)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(160, 24)
        Me.l1.TabIndex = 5
        Me.l1.TabStop = True
        Me.l1.Text = "General Information"
        '
        'lbl1
        '
        Me.lbl1.Image = CType(resources.GetObject("lbl1.Image"), System.Drawing.Image)
        Me.lbl1.Location = New System.Drawing.Point(96, 48)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(24, 16)
        Me.lbl1.TabIndex = 7
        '
        'lbl2
        '
        Me.lbl2.Image = CType(resources.GetObject("lbl2.Image"), System.Drawing.Image)
        Me.lbl2.Location = New System.Drawing.Point(96, 96)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(24, 16)
        Me.lbl2.TabIndex = 8
        '
        'lbl3
        '
        Me.lbl3.Image = CType(resources.GetObject("lbl3.Image"), System.Drawing.Image)
        Me.lbl3.Location = New System.Drawing.Point(96, 144)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(24, 16)
        Me.lbl3.TabIndex = 9
        '
        'lbl4
        '
        Me.lbl4.Image = CType(resources.GetObject("lbl4.Image"), System.Drawing.Image)
        Me.lbl4.Location = New System.Drawing.Point(96, 192)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(24, 16)
        Me.lbl4.TabIndex = 10
        '
        'lbl5
        '
        Me.lbl5.Image = CType(resources.GetObject("lbl5.Image"), System.Drawing.Image)
        Me.lbl5.Location = New System.Drawing.Point(96, 232)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(24, 16)
        Me.lbl5.TabIndex = 11
        '
        'l6
        '
        Me.l6.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.l6.LinkColor = System.Drawing.Color.Blue
        Me.l6.Location = New System.Drawing.Point(0, 368)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(64, 24)
        Me.l6.TabIndex = 4
        Me.l6.TabStop = True
        Me.l6.Text = "Credits"
        '
        'OK
        '
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OK.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.Location = New System.Drawing.Point(384, 200)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(72, 24)
        Me.OK.TabIndex = 3
        Me.OK.Text = "&OK"
        Me.OK.Visible = False
        '
        'txt
        '
        Me.txt.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txt.AutoSize = False
        Me.txt.BackColor = System.Drawing.Color.Navy
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt.CausesValidation = False
        Me.txt.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txt.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.ForeColor = System.Drawing.Color.White
        Me.txt.Location = New System.Drawing.Point(368, 24)
        Me.txt.Multiline = True
        Me.txt.Name = "txt"
        Me.txt.ReadOnly = True
        Me.txt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt.Size = New System.Drawing.Size(272, 168)
        Me.txt.TabIndex = 2
        Me.txt.Text = "txt"
        Me.txt.Visible = False
        '
        'Help
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(642, 384)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.l6)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.l5)
        Me.Controls.Add(Me.l4)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Help"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PC Sleep Help"
        Me.ResumeLayout(False)

    End Sub

End Class
