<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnyDlg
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnyDlg))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grpInput = New System.Windows.Forms.GroupBox
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpList = New System.Windows.Forms.GroupBox
        Me.cboData = New System.Windows.Forms.ComboBox
        Me.lstChkData = New System.Windows.Forms.CheckedListBox
        Me.lstData = New System.Windows.Forms.ListBox
        Me.grpLogin = New System.Windows.Forms.GroupBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.grpPassword = New System.Windows.Forms.GroupBox
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNewPwd = New System.Windows.Forms.TextBox
        Me.txtCurPwd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.grpPicture = New System.Windows.Forms.GroupBox
        Me.pixMeasure = New System.Windows.Forms.PictureBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.pixBox = New System.Windows.Forms.PictureBox
        Me.grpFind = New System.Windows.Forms.GroupBox
        Me.chkReplace = New System.Windows.Forms.CheckBox
        Me.txtReplace = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboFields2 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkKeep = New System.Windows.Forms.CheckBox
        Me.txtFindValue = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboOperator = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboFields = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpMatch = New System.Windows.Forms.GroupBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnAuto = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.lst2 = New System.Windows.Forms.ListBox
        Me.lst1 = New System.Windows.Forms.ListBox
        Me.txt2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpRange = New System.Windows.Forms.GroupBox
        Me.txtRangeEnd = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtRangeStart = New System.Windows.Forms.TextBox
        Me.grpInput.SuspendLayout()
        Me.grpList.SuspendLayout()
        Me.grpLogin.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.grpPassword.SuspendLayout()
        Me.grpPicture.SuspendLayout()
        CType(Me.pixMeasure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pixBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFind.SuspendLayout()
        Me.grpMatch.SuspendLayout()
        Me.grpRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'grpInput
        '
        Me.grpInput.Controls.Add(Me.txtInput)
        Me.grpInput.Location = New System.Drawing.Point(12, 382)
        Me.grpInput.Name = "grpInput"
        Me.grpInput.Size = New System.Drawing.Size(607, 88)
        Me.grpInput.TabIndex = 2
        Me.grpInput.TabStop = False
        Me.grpInput.Text = "Message..."
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(20, 30)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(564, 20)
        Me.txtInput.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(554, 156)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpList
        '
        Me.grpList.Controls.Add(Me.cboData)
        Me.grpList.Controls.Add(Me.lstChkData)
        Me.grpList.Controls.Add(Me.lstData)
        Me.grpList.Location = New System.Drawing.Point(99, 6)
        Me.grpList.Name = "grpList"
        Me.grpList.Size = New System.Drawing.Size(339, 233)
        Me.grpList.TabIndex = 5
        Me.grpList.TabStop = False
        Me.grpList.Text = "Message"
        '
        'cboData
        '
        Me.cboData.FormattingEnabled = True
        Me.cboData.Location = New System.Drawing.Point(23, 33)
        Me.cboData.Name = "cboData"
        Me.cboData.Size = New System.Drawing.Size(295, 21)
        Me.cboData.TabIndex = 0
        Me.cboData.Visible = False
        '
        'lstChkData
        '
        Me.lstChkData.CheckOnClick = True
        Me.lstChkData.FormattingEnabled = True
        Me.lstChkData.Location = New System.Drawing.Point(23, 36)
        Me.lstChkData.Name = "lstChkData"
        Me.lstChkData.Size = New System.Drawing.Size(295, 169)
        Me.lstChkData.TabIndex = 2
        Me.lstChkData.Visible = False
        '
        'lstData
        '
        Me.lstData.FormattingEnabled = True
        Me.lstData.Location = New System.Drawing.Point(23, 33)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(295, 173)
        Me.lstData.TabIndex = 1
        Me.lstData.Visible = False
        '
        'grpLogin
        '
        Me.grpLogin.Controls.Add(Me.txtPassword)
        Me.grpLogin.Controls.Add(Me.txtUserName)
        Me.grpLogin.Controls.Add(Me.Label2)
        Me.grpLogin.Controls.Add(Me.Label1)
        Me.grpLogin.Location = New System.Drawing.Point(62, 6)
        Me.grpLogin.Name = "grpLogin"
        Me.grpLogin.Size = New System.Drawing.Size(607, 121)
        Me.grpLogin.TabIndex = 7
        Me.grpLogin.TabStop = False
        Me.grpLogin.Text = "Message"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(138, 66)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(432, 20)
        Me.txtPassword.TabIndex = 7
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(138, 34)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(432, 20)
        Me.txtUserName.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Enter Password:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Enter User Name:"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.RadioButton10)
        Me.grpOptions.Controls.Add(Me.RadioButton9)
        Me.grpOptions.Controls.Add(Me.RadioButton8)
        Me.grpOptions.Controls.Add(Me.RadioButton7)
        Me.grpOptions.Controls.Add(Me.RadioButton6)
        Me.grpOptions.Controls.Add(Me.RadioButton5)
        Me.grpOptions.Controls.Add(Me.RadioButton4)
        Me.grpOptions.Controls.Add(Me.RadioButton3)
        Me.grpOptions.Controls.Add(Me.RadioButton2)
        Me.grpOptions.Controls.Add(Me.RadioButton1)
        Me.grpOptions.Location = New System.Drawing.Point(42, 50)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(412, 284)
        Me.grpOptions.TabIndex = 6
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Message..."
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(40, 242)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(96, 17)
        Me.RadioButton10.TabIndex = 10
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "RadioButton10"
        Me.RadioButton10.UseVisualStyleBackColor = True
        Me.RadioButton10.Visible = False
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(40, 219)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "RadioButton9"
        Me.RadioButton9.UseVisualStyleBackColor = True
        Me.RadioButton9.Visible = False
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(40, 196)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "RadioButton8"
        Me.RadioButton8.UseVisualStyleBackColor = True
        Me.RadioButton8.Visible = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(40, 173)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "RadioButton7"
        Me.RadioButton7.UseVisualStyleBackColor = True
        Me.RadioButton7.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(40, 150)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton6.TabIndex = 6
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "RadioButton6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        Me.RadioButton6.Visible = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(40, 127)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "RadioButton5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        Me.RadioButton5.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(40, 104)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(40, 81)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(40, 58)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(40, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'grpPassword
        '
        Me.grpPassword.Controls.Add(Me.txtConfirmPwd)
        Me.grpPassword.Controls.Add(Me.Label5)
        Me.grpPassword.Controls.Add(Me.txtNewPwd)
        Me.grpPassword.Controls.Add(Me.txtCurPwd)
        Me.grpPassword.Controls.Add(Me.Label3)
        Me.grpPassword.Controls.Add(Me.Label4)
        Me.grpPassword.Location = New System.Drawing.Point(5, 217)
        Me.grpPassword.Name = "grpPassword"
        Me.grpPassword.Size = New System.Drawing.Size(607, 154)
        Me.grpPassword.TabIndex = 9
        Me.grpPassword.TabStop = False
        Me.grpPassword.Text = "Message"
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.Location = New System.Drawing.Point(162, 94)
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPwd.Size = New System.Drawing.Size(406, 20)
        Me.txtConfirmPwd.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Confirm New Password:"
        '
        'txtNewPwd
        '
        Me.txtNewPwd.Location = New System.Drawing.Point(162, 66)
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPwd.Size = New System.Drawing.Size(406, 20)
        Me.txtNewPwd.TabIndex = 3
        '
        'txtCurPwd
        '
        Me.txtCurPwd.Location = New System.Drawing.Point(162, 34)
        Me.txtCurPwd.Name = "txtCurPwd"
        Me.txtCurPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCurPwd.Size = New System.Drawing.Size(406, 20)
        Me.txtCurPwd.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Enter New Password:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Enter Current Password:"
        '
        'grpPicture
        '
        Me.grpPicture.Controls.Add(Me.pixMeasure)
        Me.grpPicture.Controls.Add(Me.btnBrowse)
        Me.grpPicture.Controls.Add(Me.pixBox)
        Me.grpPicture.Location = New System.Drawing.Point(36, 463)
        Me.grpPicture.Name = "grpPicture"
        Me.grpPicture.Size = New System.Drawing.Size(607, 395)
        Me.grpPicture.TabIndex = 10
        Me.grpPicture.TabStop = False
        Me.grpPicture.Text = "Message"
        '
        'pixMeasure
        '
        Me.pixMeasure.Location = New System.Drawing.Point(26, 37)
        Me.pixMeasure.Name = "pixMeasure"
        Me.pixMeasure.Size = New System.Drawing.Size(550, 331)
        Me.pixMeasure.TabIndex = 6
        Me.pixMeasure.TabStop = False
        Me.pixMeasure.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(493, 0)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'pixBox
        '
        Me.pixBox.Location = New System.Drawing.Point(26, 36)
        Me.pixBox.Name = "pixBox"
        Me.pixBox.Size = New System.Drawing.Size(550, 332)
        Me.pixBox.TabIndex = 0
        Me.pixBox.TabStop = False
        '
        'grpFind
        '
        Me.grpFind.Controls.Add(Me.chkReplace)
        Me.grpFind.Controls.Add(Me.txtReplace)
        Me.grpFind.Controls.Add(Me.Label10)
        Me.grpFind.Controls.Add(Me.cboFields2)
        Me.grpFind.Controls.Add(Me.Label9)
        Me.grpFind.Controls.Add(Me.chkKeep)
        Me.grpFind.Controls.Add(Me.txtFindValue)
        Me.grpFind.Controls.Add(Me.Label8)
        Me.grpFind.Controls.Add(Me.cboOperator)
        Me.grpFind.Controls.Add(Me.Label7)
        Me.grpFind.Controls.Add(Me.cboFields)
        Me.grpFind.Controls.Add(Me.Label6)
        Me.grpFind.Location = New System.Drawing.Point(721, 12)
        Me.grpFind.Name = "grpFind"
        Me.grpFind.Size = New System.Drawing.Size(607, 284)
        Me.grpFind.TabIndex = 12
        Me.grpFind.TabStop = False
        Me.grpFind.Text = "Message..."
        '
        'chkReplace
        '
        Me.chkReplace.AutoSize = True
        Me.chkReplace.Location = New System.Drawing.Point(244, 230)
        Me.chkReplace.Name = "chkReplace"
        Me.chkReplace.Size = New System.Drawing.Size(126, 17)
        Me.chkReplace.TabIndex = 23
        Me.chkReplace.Text = "Replace Entire Value"
        Me.chkReplace.UseVisualStyleBackColor = True
        '
        'txtReplace
        '
        Me.txtReplace.Location = New System.Drawing.Point(240, 197)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(265, 20)
        Me.txtReplace.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(102, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "With:"
        '
        'cboFields2
        '
        Me.cboFields2.FormattingEnabled = True
        Me.cboFields2.Location = New System.Drawing.Point(240, 164)
        Me.cboFields2.Name = "cboFields2"
        Me.cboFields2.Size = New System.Drawing.Size(265, 21)
        Me.cboFields2.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(102, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Replace:"
        '
        'chkKeep
        '
        Me.chkKeep.AutoSize = True
        Me.chkKeep.Location = New System.Drawing.Point(244, 141)
        Me.chkKeep.Name = "chkKeep"
        Me.chkKeep.Size = New System.Drawing.Size(156, 17)
        Me.chkKeep.TabIndex = 18
        Me.chkKeep.Text = "Keep Previous Find Results"
        Me.chkKeep.UseVisualStyleBackColor = True
        '
        'txtFindValue
        '
        Me.txtFindValue.Location = New System.Drawing.Point(240, 112)
        Me.txtFindValue.Name = "txtFindValue"
        Me.txtFindValue.Size = New System.Drawing.Size(265, 20)
        Me.txtFindValue.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(102, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 32)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Enter Value or Leave Blank To Find Empty Field"
        '
        'cboOperator
        '
        Me.cboOperator.FormattingEnabled = True
        Me.cboOperator.Location = New System.Drawing.Point(240, 69)
        Me.cboOperator.Name = "cboOperator"
        Me.cboOperator.Size = New System.Drawing.Size(265, 21)
        Me.cboOperator.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(102, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Choose Operator:"
        '
        'cboFields
        '
        Me.cboFields.FormattingEnabled = True
        Me.cboFields.Location = New System.Drawing.Point(240, 38)
        Me.cboFields.Name = "cboFields"
        Me.cboFields.Size = New System.Drawing.Size(265, 21)
        Me.cboFields.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(102, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Find Records Where"
        '
        'grpMatch
        '
        Me.grpMatch.Controls.Add(Me.btnClear)
        Me.grpMatch.Controls.Add(Me.Label14)
        Me.grpMatch.Controls.Add(Me.btnAuto)
        Me.grpMatch.Controls.Add(Me.btnConnect)
        Me.grpMatch.Controls.Add(Me.Label13)
        Me.grpMatch.Controls.Add(Me.lst2)
        Me.grpMatch.Controls.Add(Me.lst1)
        Me.grpMatch.Controls.Add(Me.txt2)
        Me.grpMatch.Controls.Add(Me.Label12)
        Me.grpMatch.Controls.Add(Me.txt1)
        Me.grpMatch.Controls.Add(Me.Label11)
        Me.grpMatch.Location = New System.Drawing.Point(691, 20)
        Me.grpMatch.Name = "grpMatch"
        Me.grpMatch.Size = New System.Drawing.Size(668, 419)
        Me.grpMatch.TabIndex = 14
        Me.grpMatch.TabStop = False
        Me.grpMatch.Text = "Message..."
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(307, 204)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "--- Clear ---"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(164, 105)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(365, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Connect Values By Selected One In Each List And Clicking <<<Connect>>>"
        '
        'btnAuto
        '
        Me.btnAuto.Location = New System.Drawing.Point(307, 173)
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(75, 23)
        Me.btnAuto.TabIndex = 8
        Me.btnAuto.Text = "Auto Match"
        Me.btnAuto.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(307, 143)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "<<Connect>>"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(98, 382)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(159, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Double-Click To Remove Match"
        '
        'lst2
        '
        Me.lst2.FormattingEnabled = True
        Me.lst2.Location = New System.Drawing.Point(402, 128)
        Me.lst2.Name = "lst2"
        Me.lst2.Size = New System.Drawing.Size(236, 251)
        Me.lst2.TabIndex = 5
        '
        'lst1
        '
        Me.lst1.FormattingEnabled = True
        Me.lst1.Location = New System.Drawing.Point(64, 128)
        Me.lst1.Name = "lst1"
        Me.lst1.Size = New System.Drawing.Size(237, 251)
        Me.lst1.TabIndex = 4
        '
        'txt2
        '
        Me.txt2.Location = New System.Drawing.Point(64, 65)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(574, 20)
        Me.txt2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "List 2:"
        '
        'txt1
        '
        Me.txt1.Location = New System.Drawing.Point(64, 36)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(574, 20)
        Me.txt1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "List 1:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(473, 156)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpRange
        '
        Me.grpRange.Controls.Add(Me.txtRangeEnd)
        Me.grpRange.Controls.Add(Me.Label17)
        Me.grpRange.Controls.Add(Me.Label16)
        Me.grpRange.Controls.Add(Me.txtRangeStart)
        Me.grpRange.Location = New System.Drawing.Point(12, 25)
        Me.grpRange.Name = "grpRange"
        Me.grpRange.Size = New System.Drawing.Size(300, 128)
        Me.grpRange.TabIndex = 16
        Me.grpRange.TabStop = False
        Me.grpRange.Text = "Enter Start/End Ranges"
        Me.grpRange.Visible = False
        '
        'txtRangeEnd
        '
        Me.txtRangeEnd.Location = New System.Drawing.Point(124, 69)
        Me.txtRangeEnd.Name = "txtRangeEnd"
        Me.txtRangeEnd.Size = New System.Drawing.Size(145, 20)
        Me.txtRangeEnd.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(27, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "And Value Is <="
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Value Is >="
        '
        'txtRangeStart
        '
        Me.txtRangeStart.Location = New System.Drawing.Point(124, 38)
        Me.txtRangeStart.Name = "txtRangeStart"
        Me.txtRangeStart.Size = New System.Drawing.Size(145, 20)
        Me.txtRangeStart.TabIndex = 0
        '
        'AnyDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 505)
        Me.Controls.Add(Me.grpRange)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpPicture)
        Me.Controls.Add(Me.grpPassword)
        Me.Controls.Add(Me.grpFind)
        Me.Controls.Add(Me.grpLogin)
        Me.Controls.Add(Me.grpInput)
        Me.Controls.Add(Me.grpMatch)
        Me.Controls.Add(Me.grpList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnyDlg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caption..."
        Me.grpInput.ResumeLayout(False)
        Me.grpInput.PerformLayout()
        Me.grpList.ResumeLayout(False)
        Me.grpLogin.ResumeLayout(False)
        Me.grpLogin.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.grpPassword.ResumeLayout(False)
        Me.grpPassword.PerformLayout()
        Me.grpPicture.ResumeLayout(False)
        CType(Me.pixMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pixBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFind.ResumeLayout(False)
        Me.grpFind.PerformLayout()
        Me.grpMatch.ResumeLayout(False)
        Me.grpMatch.PerformLayout()
        Me.grpRange.ResumeLayout(False)
        Me.grpRange.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents grpInput As System.Windows.Forms.GroupBox
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpList As System.Windows.Forms.GroupBox
    Friend WithEvents cboData As System.Windows.Forms.ComboBox
    Friend WithEvents lstData As System.Windows.Forms.ListBox
    Friend WithEvents lstChkData As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents grpLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpPassword As System.Windows.Forms.GroupBox
    Friend WithEvents txtConfirmPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtCurPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpPicture As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents pixBox As System.Windows.Forms.PictureBox
    Friend WithEvents pixMeasure As System.Windows.Forms.PictureBox
    Friend WithEvents grpFind As System.Windows.Forms.GroupBox
    Friend WithEvents chkReplace As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboFields2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkKeep As System.Windows.Forms.CheckBox
    Friend WithEvents txtFindValue As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboOperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFields As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpMatch As System.Windows.Forms.GroupBox
    Friend WithEvents txt2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnAuto As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lst2 As System.Windows.Forms.ListBox
    Friend WithEvents lst1 As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpRange As System.Windows.Forms.GroupBox
    Friend WithEvents txtRangeEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtRangeStart As System.Windows.Forms.TextBox
End Class
