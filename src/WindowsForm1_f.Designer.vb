Partial Class WindowsForm1_f
    Inherits System.Windows.Forms.Form

    Public WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents richTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents richTextBox2 As System.Windows.Forms.RichTextBox
    Public WithEvents button1 As System.Windows.Forms.Button
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents label2 As System.Windows.Forms.Label
    Public WithEvents button2 As System.Windows.Forms.Button
    Public WithEvents button3 As System.Windows.Forms.Button
    '''<summary>
    '''Designer variable used to keep track of non-visual components.
    '''</summary>
    Public WithEvents components As System.ComponentModel.IContainer

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WindowsForm1_f))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.richTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.richTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBox1
        '
        Me.pictureBox1.ErrorImage = CType(resources.GetObject("pictureBox1.ErrorImage"), System.Drawing.Image)
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.InitialImage = CType(resources.GetObject("pictureBox1.InitialImage"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(166, 12)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(656, 210)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox1.TabIndex = 0
        Me.pictureBox1.TabStop = False
        '
        'richTextBox1
        '
        Me.richTextBox1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.richTextBox1.Location = New System.Drawing.Point(12, 261)
        Me.richTextBox1.Name = "richTextBox1"
        Me.richTextBox1.Size = New System.Drawing.Size(415, 303)
        Me.richTextBox1.TabIndex = 1
        Me.richTextBox1.Text = ""
        '
        'richTextBox2
        '
        Me.richTextBox2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.richTextBox2.Location = New System.Drawing.Point(551, 261)
        Me.richTextBox2.Name = "richTextBox2"
        Me.richTextBox2.Size = New System.Drawing.Size(422, 303)
        Me.richTextBox2.TabIndex = 2
        Me.richTextBox2.Text = ""
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(433, 406)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(112, 40)
        Me.button1.TabIndex = 3
        Me.button1.Text = "Effacer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tout"
        Me.button1.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(12, 231)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(415, 27)
        Me.label1.TabIndex = 4
        Me.label1.Text = "FR"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(551, 231)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(422, 27)
        Me.label2.TabIndex = 5
        Me.label2.Text = "TN"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(433, 360)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(112, 40)
        Me.button2.TabIndex = 6
        Me.button2.Text = "Traduit " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "maintenant"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(433, 523)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(112, 41)
        Me.button3.TabIndex = 7
        Me.button3.Text = "Rechercher des mise a jours"
        Me.button3.UseVisualStyleBackColor = True
        '
        'WindowsForm1_f
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(985, 576)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.richTextBox1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.richTextBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.button2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WindowsForm1"
        Me.Text = "FR TO TN TRADUCTOR"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
