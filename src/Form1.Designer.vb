<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonRename = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxEntete = New System.Windows.Forms.TextBox()
        Me.GroupBoxDHI = New System.Windows.Forms.GroupBox()
        Me.CheckBoxIndex = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHeure = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RBAppareilPhotoConvertir = New System.Windows.Forms.RadioButton()
        Me.RBAppareilPhotoNon = New System.Windows.Forms.RadioButton()
        Me.RBAppareilPhotoOui = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxFinale = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxDHI.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox
        '
        Me.PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox.Location = New System.Drawing.Point(218, 18)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(229, 229)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "DdChat.bmp")
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        Me.OpenFileDialog.Filter = "fichiers jpeg (*.jpg) | *.jpg"
        '
        'ButtonRename
        '
        Me.ButtonRename.Location = New System.Drawing.Point(12, 224)
        Me.ButtonRename.Name = "ButtonRename"
        Me.ButtonRename.Size = New System.Drawing.Size(200, 23)
        Me.ButtonRename.TabIndex = 1
        Me.ButtonRename.Text = "Renomer"
        Me.ButtonRename.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxEntete)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 47)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Entête"
        '
        'TextBoxEntete
        '
        Me.TextBoxEntete.AccessibleDescription = ""
        Me.TextBoxEntete.Location = New System.Drawing.Point(6, 19)
        Me.TextBoxEntete.Name = "TextBoxEntete"
        Me.TextBoxEntete.Size = New System.Drawing.Size(188, 20)
        Me.TextBoxEntete.TabIndex = 0
        Me.TextBoxEntete.Tag = ""
        Me.TextBoxEntete.WordWrap = False
        '
        'GroupBoxDHI
        '
        Me.GroupBoxDHI.Controls.Add(Me.CheckBoxIndex)
        Me.GroupBoxDHI.Controls.Add(Me.CheckBoxHeure)
        Me.GroupBoxDHI.Controls.Add(Me.CheckBoxDate)
        Me.GroupBoxDHI.Location = New System.Drawing.Point(12, 65)
        Me.GroupBoxDHI.Name = "GroupBoxDHI"
        Me.GroupBoxDHI.Size = New System.Drawing.Size(200, 47)
        Me.GroupBoxDHI.TabIndex = 3
        Me.GroupBoxDHI.TabStop = False
        '
        'CheckBoxIndex
        '
        Me.CheckBoxIndex.AutoSize = True
        Me.CheckBoxIndex.Location = New System.Drawing.Point(142, 19)
        Me.CheckBoxIndex.Name = "CheckBoxIndex"
        Me.CheckBoxIndex.Size = New System.Drawing.Size(52, 17)
        Me.CheckBoxIndex.TabIndex = 2
        Me.CheckBoxIndex.Text = "Index"
        Me.CheckBoxIndex.UseVisualStyleBackColor = True
        '
        'CheckBoxHeure
        '
        Me.CheckBoxHeure.AutoSize = True
        Me.CheckBoxHeure.Checked = True
        Me.CheckBoxHeure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxHeure.Location = New System.Drawing.Point(70, 19)
        Me.CheckBoxHeure.Name = "CheckBoxHeure"
        Me.CheckBoxHeure.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxHeure.TabIndex = 1
        Me.CheckBoxHeure.Text = "Heure"
        Me.CheckBoxHeure.UseVisualStyleBackColor = True
        '
        'CheckBoxDate
        '
        Me.CheckBoxDate.AutoSize = True
        Me.CheckBoxDate.Checked = True
        Me.CheckBoxDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDate.Location = New System.Drawing.Point(6, 19)
        Me.CheckBoxDate.Name = "CheckBoxDate"
        Me.CheckBoxDate.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxDate.TabIndex = 0
        Me.CheckBoxDate.Text = "Date"
        Me.CheckBoxDate.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RBAppareilPhotoConvertir)
        Me.GroupBox3.Controls.Add(Me.RBAppareilPhotoNon)
        Me.GroupBox3.Controls.Add(Me.RBAppareilPhotoOui)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 47)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Appareil photo ?"
        '
        'RBAppareilPhotoConvertir
        '
        Me.RBAppareilPhotoConvertir.AutoSize = True
        Me.RBAppareilPhotoConvertir.Location = New System.Drawing.Point(127, 19)
        Me.RBAppareilPhotoConvertir.Name = "RBAppareilPhotoConvertir"
        Me.RBAppareilPhotoConvertir.Size = New System.Drawing.Size(67, 17)
        Me.RBAppareilPhotoConvertir.TabIndex = 2
        Me.RBAppareilPhotoConvertir.Text = "Convertir"
        Me.RBAppareilPhotoConvertir.UseVisualStyleBackColor = True
        '
        'RBAppareilPhotoNon
        '
        Me.RBAppareilPhotoNon.AutoSize = True
        Me.RBAppareilPhotoNon.Location = New System.Drawing.Point(70, 19)
        Me.RBAppareilPhotoNon.Name = "RBAppareilPhotoNon"
        Me.RBAppareilPhotoNon.Size = New System.Drawing.Size(45, 17)
        Me.RBAppareilPhotoNon.TabIndex = 1
        Me.RBAppareilPhotoNon.Text = "Non"
        Me.RBAppareilPhotoNon.UseVisualStyleBackColor = True
        '
        'RBAppareilPhotoOui
        '
        Me.RBAppareilPhotoOui.AutoSize = True
        Me.RBAppareilPhotoOui.Checked = True
        Me.RBAppareilPhotoOui.Location = New System.Drawing.Point(6, 19)
        Me.RBAppareilPhotoOui.Name = "RBAppareilPhotoOui"
        Me.RBAppareilPhotoOui.Size = New System.Drawing.Size(41, 17)
        Me.RBAppareilPhotoOui.TabIndex = 0
        Me.RBAppareilPhotoOui.TabStop = True
        Me.RBAppareilPhotoOui.Text = "Oui"
        Me.RBAppareilPhotoOui.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxFinale)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 171)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 47)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Finale"
        '
        'TextBoxFinale
        '
        Me.TextBoxFinale.Location = New System.Drawing.Point(6, 19)
        Me.TextBoxFinale.Name = "TextBoxFinale"
        Me.TextBoxFinale.Size = New System.Drawing.Size(188, 20)
        Me.TextBoxFinale.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(453, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(229, 229)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(453, 253)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(229, 229)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(218, 253)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(229, 229)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 495)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxDHI)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonRename)
        Me.Controls.Add(Me.PictureBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(705, 529)
        Me.MinimumSize = New System.Drawing.Size(705, 529)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Renommage fichiers Jpeg                                                         " & _
            "                        by Belridex Wellarex"
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxDHI.ResumeLayout(False)
        Me.GroupBoxDHI.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButtonRename As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxEntete As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDHI As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxIndex As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHeure As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAppareilPhotoNon As System.Windows.Forms.RadioButton
    Friend WithEvents RBAppareilPhotoOui As System.Windows.Forms.RadioButton
    Friend WithEvents RBAppareilPhotoConvertir As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxFinale As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox

End Class
