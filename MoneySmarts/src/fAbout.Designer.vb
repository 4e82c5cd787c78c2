<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAbout
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAbout))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.logo = New System.Windows.Forms.PictureBox()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.Copyright2 = New System.Windows.Forms.Label()
        Me.Copyright1 = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.lblBackDoor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(223, 208)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 27)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'logo
        '
        Me.logo.BackColor = System.Drawing.Color.White
        Me.logo.BackgroundImage = CType(resources.GetObject("logo.BackgroundImage"), System.Drawing.Image)
        Me.logo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.logo.Location = New System.Drawing.Point(46, 42)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(152, 127)
        Me.logo.TabIndex = 6
        Me.logo.TabStop = False
        '
        'picBack
        '
        Me.picBack.BackColor = System.Drawing.Color.White
        Me.picBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBack.Location = New System.Drawing.Point(29, 23)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(463, 169)
        Me.picBack.TabIndex = 9
        Me.picBack.TabStop = False
        '
        'Copyright2
        '
        Me.Copyright2.AutoSize = True
        Me.Copyright2.BackColor = System.Drawing.Color.White
        Me.Copyright2.Location = New System.Drawing.Point(216, 113)
        Me.Copyright2.Name = "Copyright2"
        Me.Copyright2.Size = New System.Drawing.Size(213, 13)
        Me.Copyright2.TabIndex = 13
        Me.Copyright2.Text = "Copyright 2006 - 2007. All Rights Reserved."
        '
        'Copyright1
        '
        Me.Copyright1.AutoSize = True
        Me.Copyright1.BackColor = System.Drawing.Color.White
        Me.Copyright1.Location = New System.Drawing.Point(216, 100)
        Me.Copyright1.Name = "Copyright1"
        Me.Copyright1.Size = New System.Drawing.Size(199, 13)
        Me.Copyright1.TabIndex = 12
        Me.Copyright1.Text = "EVBEZO Software by Sample Vendor, LLC"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.BackColor = System.Drawing.Color.White
        Me.LabelVersion.Location = New System.Drawing.Point(216, 70)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(60, 13)
        Me.LabelVersion.TabIndex = 11
        Me.LabelVersion.Text = "Version 1.0"
        '
        'LabelProductName
        '
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.BackColor = System.Drawing.Color.White
        Me.LabelProductName.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(215, 42)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(158, 22)
        Me.LabelProductName.TabIndex = 10
        Me.LabelProductName.Text = "Application Name"
        '
        'lblBackDoor
        '
        Me.lblBackDoor.BackColor = System.Drawing.Color.White
        Me.lblBackDoor.Location = New System.Drawing.Point(460, 33)
        Me.lblBackDoor.Name = "lblBackDoor"
        Me.lblBackDoor.Size = New System.Drawing.Size(17, 21)
        Me.lblBackDoor.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(216, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 34)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "All EVBEZO Software products can be purchased online at http://www.vendor.example" & _
            " "
        '
        'fAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(520, 257)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblBackDoor)
        Me.Controls.Add(Me.Copyright2)
        Me.Controls.Add(Me.Copyright1)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelProductName)
        Me.Controls.Add(Me.logo)
        Me.Controls.Add(Me.picBack)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fAbout"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Application"
        CType(Me.logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents logo As System.Windows.Forms.PictureBox
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents Copyright2 As System.Windows.Forms.Label
    Friend WithEvents Copyright1 As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents lblBackDoor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
#End Region
End Class
