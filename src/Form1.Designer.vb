<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.path1 = New System.Windows.Forms.TextBox()
        Me.BrowseBtn1 = New System.Windows.Forms.Button()
        Me.EnableBtn1 = New System.Windows.Forms.Button()
        Me.EnableBtn2 = New System.Windows.Forms.Button()
        Me.BrowseBtn2 = New System.Windows.Forms.Button()
        Me.path2 = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.EnableBtn3 = New System.Windows.Forms.Button()
        Me.BrowseBtn3 = New System.Windows.Forms.Button()
        Me.path3 = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.EnableBtn4 = New System.Windows.Forms.Button()
        Me.BrowseBtn4 = New System.Windows.Forms.Button()
        Me.path4 = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PictureDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(158, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'path1
        '
        Me.path1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.path1.ForeColor = System.Drawing.Color.White
        Me.path1.Location = New System.Drawing.Point(243, 24)
        Me.path1.Name = "path1"
        Me.path1.ReadOnly = True
        Me.path1.Size = New System.Drawing.Size(175, 20)
        Me.path1.TabIndex = 1
        '
        'BrowseBtn1
        '
        Me.BrowseBtn1.Location = New System.Drawing.Point(186, 23)
        Me.BrowseBtn1.Name = "BrowseBtn1"
        Me.BrowseBtn1.Size = New System.Drawing.Size(51, 23)
        Me.BrowseBtn1.TabIndex = 2
        Me.BrowseBtn1.Text = "Browse"
        Me.BrowseBtn1.UseVisualStyleBackColor = True
        '
        'EnableBtn1
        '
        Me.EnableBtn1.Location = New System.Drawing.Point(424, 23)
        Me.EnableBtn1.Name = "EnableBtn1"
        Me.EnableBtn1.Size = New System.Drawing.Size(58, 23)
        Me.EnableBtn1.TabIndex = 3
        Me.EnableBtn1.Text = "Enable"
        Me.EnableBtn1.UseVisualStyleBackColor = True
        '
        'EnableBtn2
        '
        Me.EnableBtn2.Location = New System.Drawing.Point(424, 50)
        Me.EnableBtn2.Name = "EnableBtn2"
        Me.EnableBtn2.Size = New System.Drawing.Size(58, 23)
        Me.EnableBtn2.TabIndex = 7
        Me.EnableBtn2.Text = "Enable"
        Me.EnableBtn2.UseVisualStyleBackColor = True
        '
        'BrowseBtn2
        '
        Me.BrowseBtn2.Location = New System.Drawing.Point(186, 51)
        Me.BrowseBtn2.Name = "BrowseBtn2"
        Me.BrowseBtn2.Size = New System.Drawing.Size(51, 23)
        Me.BrowseBtn2.TabIndex = 6
        Me.BrowseBtn2.Text = "Browse"
        Me.BrowseBtn2.UseVisualStyleBackColor = True
        '
        'path2
        '
        Me.path2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.path2.ForeColor = System.Drawing.Color.White
        Me.path2.Location = New System.Drawing.Point(243, 52)
        Me.path2.Name = "path2"
        Me.path2.ReadOnly = True
        Me.path2.Size = New System.Drawing.Size(175, 20)
        Me.path2.TabIndex = 5
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(158, 52)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'EnableBtn3
        '
        Me.EnableBtn3.Location = New System.Drawing.Point(424, 77)
        Me.EnableBtn3.Name = "EnableBtn3"
        Me.EnableBtn3.Size = New System.Drawing.Size(58, 23)
        Me.EnableBtn3.TabIndex = 11
        Me.EnableBtn3.Text = "Enable"
        Me.EnableBtn3.UseVisualStyleBackColor = True
        '
        'BrowseBtn3
        '
        Me.BrowseBtn3.Location = New System.Drawing.Point(186, 77)
        Me.BrowseBtn3.Name = "BrowseBtn3"
        Me.BrowseBtn3.Size = New System.Drawing.Size(51, 23)
        Me.BrowseBtn3.TabIndex = 10
        Me.BrowseBtn3.Text = "Browse"
        Me.BrowseBtn3.UseVisualStyleBackColor = True
        '
        'path3
        '
        Me.path3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.path3.ForeColor = System.Drawing.Color.White
        Me.path3.Location = New System.Drawing.Point(243, 79)
        Me.path3.Name = "path3"
        Me.path3.ReadOnly = True
        Me.path3.Size = New System.Drawing.Size(175, 20)
        Me.path3.TabIndex = 9
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(158, 79)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox3.TabIndex = 8
        Me.PictureBox3.TabStop = False
        '
        'EnableBtn4
        '
        Me.EnableBtn4.Location = New System.Drawing.Point(424, 104)
        Me.EnableBtn4.Name = "EnableBtn4"
        Me.EnableBtn4.Size = New System.Drawing.Size(58, 23)
        Me.EnableBtn4.TabIndex = 15
        Me.EnableBtn4.Text = "Enable"
        Me.EnableBtn4.UseVisualStyleBackColor = True
        '
        'BrowseBtn4
        '
        Me.BrowseBtn4.Location = New System.Drawing.Point(186, 104)
        Me.BrowseBtn4.Name = "BrowseBtn4"
        Me.BrowseBtn4.Size = New System.Drawing.Size(51, 23)
        Me.BrowseBtn4.TabIndex = 14
        Me.BrowseBtn4.Text = "Browse"
        Me.BrowseBtn4.UseVisualStyleBackColor = True
        '
        'path4
        '
        Me.path4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.path4.ForeColor = System.Drawing.Color.White
        Me.path4.Location = New System.Drawing.Point(243, 106)
        Me.path4.Name = "path4"
        Me.path4.ReadOnly = True
        Me.path4.Size = New System.Drawing.Size(175, 20)
        Me.path4.TabIndex = 13
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.Location = New System.Drawing.Point(158, 106)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(22, 21)
        Me.PictureBox4.TabIndex = 12
        Me.PictureBox4.TabStop = False
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "OpenFileDialog1"
        '
        'PictureDialog
        '
        Me.PictureDialog.FileName = "OpenFileDialog1"
        Me.PictureDialog.Filter = "Icon files|*.ico"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Type of shortcut", "Program or file", "Directory shortcut", "New folder here", "Start command prompt here"})
        Me.ComboBox1.Location = New System.Drawing.Point(11, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox1.TabIndex = 16
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Type of shortcut", "Program or file", "Directory shortcut", "New folder here", "Start command prompt here"})
        Me.ComboBox2.Location = New System.Drawing.Point(11, 52)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox2.TabIndex = 17
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Type of shortcut", "Program or file", "Directory shortcut", "New folder here", "Start command prompt here"})
        Me.ComboBox3.Location = New System.Drawing.Point(11, 79)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox3.TabIndex = 18
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Type of shortcut", "Program or file", "Directory shortcut", "New folder here", "Start command prompt here"})
        Me.ComboBox4.Location = New System.Drawing.Point(11, 106)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox4.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(31, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Type of shortcut"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(155, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Icon"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(261, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Path to your program"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(12, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(440, 130)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.Location = New System.Drawing.Point(439, 137)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 85)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Backup"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.Location = New System.Drawing.Point(390, 137)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 85)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "Reset the menu"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.Location = New System.Drawing.Point(341, 137)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(43, 85)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "About SmartClick"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(499, 272)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.EnableBtn4)
        Me.Controls.Add(Me.BrowseBtn4)
        Me.Controls.Add(Me.path4)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.EnableBtn3)
        Me.Controls.Add(Me.BrowseBtn3)
        Me.Controls.Add(Me.path3)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.EnableBtn2)
        Me.Controls.Add(Me.BrowseBtn2)
        Me.Controls.Add(Me.path2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.EnableBtn1)
        Me.Controls.Add(Me.BrowseBtn1)
        Me.Controls.Add(Me.path1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "SmartClick By Prinomex Ralvevik"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents path1 As System.Windows.Forms.TextBox
    Friend WithEvents BrowseBtn1 As System.Windows.Forms.Button
    Friend WithEvents EnableBtn1 As System.Windows.Forms.Button
    Friend WithEvents EnableBtn2 As System.Windows.Forms.Button
    Friend WithEvents BrowseBtn2 As System.Windows.Forms.Button
    Friend WithEvents path2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents EnableBtn3 As System.Windows.Forms.Button
    Friend WithEvents BrowseBtn3 As System.Windows.Forms.Button
    Friend WithEvents path3 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents EnableBtn4 As System.Windows.Forms.Button
    Friend WithEvents BrowseBtn4 As System.Windows.Forms.Button
    Friend WithEvents path4 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
