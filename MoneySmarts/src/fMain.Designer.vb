<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class fMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.pnLoans = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnLoanCopy = New System.Windows.Forms.Button
        Me.btnLoanClear = New System.Windows.Forms.Button
        Me.btnLoanCalc = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBalance = New System.Windows.Forms.TextBox
        Me.txtPayment = New System.Windows.Forms.TextBox
        Me.txtTotalInt = New System.Windows.Forms.TextBox
        Me.txtTotalPymts = New System.Windows.Forms.TextBox
        Me.txtMonths = New System.Windows.Forms.TextBox
        Me.txtYears = New System.Windows.Forms.TextBox
        Me.txtIntRate = New System.Windows.Forms.TextBox
        Me.txtLoanAmt = New System.Windows.Forms.TextBox
        Me.pnSave = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnSaveCopy = New System.Windows.Forms.Button
        Me.btnSaveClear = New System.Windows.Forms.Button
        Me.btnSaveCalc = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSaveMonthlyAmt = New System.Windows.Forms.TextBox
        Me.txtSaveYears = New System.Windows.Forms.TextBox
        Me.txtSaveIntRate = New System.Windows.Forms.TextBox
        Me.txtSaveAmount = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnTime = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnLoans = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.picList = New System.Windows.Forms.PictureBox
        Me.pnTime = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTimeYears = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnTimeCopy = New System.Windows.Forms.Button
        Me.btnTimeClear = New System.Windows.Forms.Button
        Me.btnTimeCalc = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTimeMonths = New System.Windows.Forms.TextBox
        Me.txtTimeMonthPymt = New System.Windows.Forms.TextBox
        Me.txtTimeIntRate = New System.Windows.Forms.TextBox
        Me.txtTimeAmount = New System.Windows.Forms.TextBox
        Me.pnFutureValue = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtFVAmount = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnFVCopy = New System.Windows.Forms.Button
        Me.btnFVClear = New System.Windows.Forms.Button
        Me.btnFVCalculate = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtFVMonthlyAmt = New System.Windows.Forms.TextBox
        Me.txtFVYears = New System.Windows.Forms.TextBox
        Me.txtFVIntRate = New System.Windows.Forms.TextBox
        Me.txtFVPresentValue = New System.Windows.Forms.TextBox
        Me.btnFutureValue = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnLoans.SuspendLayout()
        Me.pnSave.SuspendLayout()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTime.SuspendLayout()
        Me.pnFutureValue.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnLoans
        '
        Me.pnLoans.BackColor = System.Drawing.Color.White
        Me.pnLoans.Controls.Add(Me.Label23)
        Me.pnLoans.Controls.Add(Me.Label9)
        Me.pnLoans.Controls.Add(Me.btnLoanCopy)
        Me.pnLoans.Controls.Add(Me.btnLoanClear)
        Me.pnLoans.Controls.Add(Me.btnLoanCalc)
        Me.pnLoans.Controls.Add(Me.Label8)
        Me.pnLoans.Controls.Add(Me.Label7)
        Me.pnLoans.Controls.Add(Me.Label6)
        Me.pnLoans.Controls.Add(Me.Label5)
        Me.pnLoans.Controls.Add(Me.Label4)
        Me.pnLoans.Controls.Add(Me.Label3)
        Me.pnLoans.Controls.Add(Me.Label2)
        Me.pnLoans.Controls.Add(Me.Label1)
        Me.pnLoans.Controls.Add(Me.txtBalance)
        Me.pnLoans.Controls.Add(Me.txtPayment)
        Me.pnLoans.Controls.Add(Me.txtTotalInt)
        Me.pnLoans.Controls.Add(Me.txtTotalPymts)
        Me.pnLoans.Controls.Add(Me.txtMonths)
        Me.pnLoans.Controls.Add(Me.txtYears)
        Me.pnLoans.Controls.Add(Me.txtIntRate)
        Me.pnLoans.Controls.Add(Me.txtLoanAmt)
        Me.pnLoans.Location = New System.Drawing.Point(200, 66)
        Me.pnLoans.Name = "pnLoans"
        Me.pnLoans.Size = New System.Drawing.Size(330, 321)
        Me.pnLoans.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label23.Location = New System.Drawing.Point(27, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(276, 31)
        Me.Label23.TabIndex = 85
        Me.Label23.Text = "Use this calculator to create an amortization schedule. Click 'Print' to view and" & _
            " print it."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label9.Location = New System.Drawing.Point(25, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(278, 22)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "Calculate Loan Payments"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnLoanCopy
        '
        Me.btnLoanCopy.BackColor = System.Drawing.Color.Black
        Me.btnLoanCopy.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoanCopy.ForeColor = System.Drawing.Color.Lime
        Me.btnLoanCopy.Location = New System.Drawing.Point(216, 276)
        Me.btnLoanCopy.Name = "btnLoanCopy"
        Me.btnLoanCopy.Size = New System.Drawing.Size(87, 32)
        Me.btnLoanCopy.TabIndex = 78
        Me.btnLoanCopy.Text = "Copy"
        Me.btnLoanCopy.UseVisualStyleBackColor = False
        '
        'btnLoanClear
        '
        Me.btnLoanClear.BackColor = System.Drawing.Color.Black
        Me.btnLoanClear.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoanClear.ForeColor = System.Drawing.Color.Lime
        Me.btnLoanClear.Location = New System.Drawing.Point(123, 276)
        Me.btnLoanClear.Name = "btnLoanClear"
        Me.btnLoanClear.Size = New System.Drawing.Size(87, 32)
        Me.btnLoanClear.TabIndex = 77
        Me.btnLoanClear.Text = "Clear"
        Me.btnLoanClear.UseVisualStyleBackColor = False
        '
        'btnLoanCalc
        '
        Me.btnLoanCalc.BackColor = System.Drawing.Color.Black
        Me.btnLoanCalc.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoanCalc.ForeColor = System.Drawing.Color.Lime
        Me.btnLoanCalc.Location = New System.Drawing.Point(30, 276)
        Me.btnLoanCalc.Name = "btnLoanCalc"
        Me.btnLoanCalc.Size = New System.Drawing.Size(87, 32)
        Me.btnLoanCalc.TabIndex = 76
        Me.btnLoanCalc.Text = "Calculate"
        Me.btnLoanCalc.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(32, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 16)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Ending Balance:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(32, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Monthly Payment:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(32, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 16)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Total Interest:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(32, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Total Payments:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 16)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Term (Months):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Number of Years:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 16)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Annual Interest Rate:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Loan Amount:"
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBalance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.Location = New System.Drawing.Point(190, 241)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(113, 23)
        Me.txtBalance.TabIndex = 67
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPayment
        '
        Me.txtPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPayment.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayment.Location = New System.Drawing.Point(190, 216)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.ReadOnly = True
        Me.txtPayment.Size = New System.Drawing.Size(113, 23)
        Me.txtPayment.TabIndex = 66
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalInt
        '
        Me.txtTotalInt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalInt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalInt.Location = New System.Drawing.Point(190, 191)
        Me.txtTotalInt.Name = "txtTotalInt"
        Me.txtTotalInt.ReadOnly = True
        Me.txtTotalInt.Size = New System.Drawing.Size(113, 23)
        Me.txtTotalInt.TabIndex = 65
        Me.txtTotalInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalPymts
        '
        Me.txtTotalPymts.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalPymts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPymts.Location = New System.Drawing.Point(190, 166)
        Me.txtTotalPymts.Name = "txtTotalPymts"
        Me.txtTotalPymts.ReadOnly = True
        Me.txtTotalPymts.Size = New System.Drawing.Size(113, 23)
        Me.txtTotalPymts.TabIndex = 64
        Me.txtTotalPymts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMonths
        '
        Me.txtMonths.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMonths.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonths.Location = New System.Drawing.Point(190, 141)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.ReadOnly = True
        Me.txtMonths.Size = New System.Drawing.Size(113, 23)
        Me.txtMonths.TabIndex = 63
        Me.txtMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYears
        '
        Me.txtYears.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYears.Location = New System.Drawing.Point(190, 116)
        Me.txtYears.Name = "txtYears"
        Me.txtYears.Size = New System.Drawing.Size(113, 23)
        Me.txtYears.TabIndex = 11
        Me.txtYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIntRate
        '
        Me.txtIntRate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntRate.Location = New System.Drawing.Point(190, 91)
        Me.txtIntRate.Name = "txtIntRate"
        Me.txtIntRate.Size = New System.Drawing.Size(113, 23)
        Me.txtIntRate.TabIndex = 10
        Me.txtIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmt
        '
        Me.txtLoanAmt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoanAmt.Location = New System.Drawing.Point(190, 66)
        Me.txtLoanAmt.Name = "txtLoanAmt"
        Me.txtLoanAmt.Size = New System.Drawing.Size(113, 23)
        Me.txtLoanAmt.TabIndex = 9
        Me.txtLoanAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnSave
        '
        Me.pnSave.BackColor = System.Drawing.Color.White
        Me.pnSave.Controls.Add(Me.Label12)
        Me.pnSave.Controls.Add(Me.Label13)
        Me.pnSave.Controls.Add(Me.btnSaveCopy)
        Me.pnSave.Controls.Add(Me.btnSaveClear)
        Me.pnSave.Controls.Add(Me.btnSaveCalc)
        Me.pnSave.Controls.Add(Me.Label14)
        Me.pnSave.Controls.Add(Me.Label19)
        Me.pnSave.Controls.Add(Me.Label20)
        Me.pnSave.Controls.Add(Me.Label21)
        Me.pnSave.Controls.Add(Me.txtSaveMonthlyAmt)
        Me.pnSave.Controls.Add(Me.txtSaveYears)
        Me.pnSave.Controls.Add(Me.txtSaveIntRate)
        Me.pnSave.Controls.Add(Me.txtSaveAmount)
        Me.pnSave.Location = New System.Drawing.Point(173, 53)
        Me.pnSave.Name = "pnSave"
        Me.pnSave.Size = New System.Drawing.Size(330, 321)
        Me.pnSave.TabIndex = 43
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrchid
        Me.Label12.Location = New System.Drawing.Point(27, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(276, 61)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "Use this calculator to determine how much you need to save each month in order to" & _
            " reach the goal amount in the specified number of years."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrchid
        Me.Label13.Location = New System.Drawing.Point(25, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(278, 22)
        Me.Label13.TabIndex = 79
        Me.Label13.Text = "Monthly Savings To Reach A Goal"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSaveCopy
        '
        Me.btnSaveCopy.BackColor = System.Drawing.Color.Black
        Me.btnSaveCopy.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveCopy.ForeColor = System.Drawing.Color.Plum
        Me.btnSaveCopy.Location = New System.Drawing.Point(216, 276)
        Me.btnSaveCopy.Name = "btnSaveCopy"
        Me.btnSaveCopy.Size = New System.Drawing.Size(87, 32)
        Me.btnSaveCopy.TabIndex = 78
        Me.btnSaveCopy.Text = "Copy"
        Me.btnSaveCopy.UseVisualStyleBackColor = False
        '
        'btnSaveClear
        '
        Me.btnSaveClear.BackColor = System.Drawing.Color.Black
        Me.btnSaveClear.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveClear.ForeColor = System.Drawing.Color.Plum
        Me.btnSaveClear.Location = New System.Drawing.Point(123, 276)
        Me.btnSaveClear.Name = "btnSaveClear"
        Me.btnSaveClear.Size = New System.Drawing.Size(87, 32)
        Me.btnSaveClear.TabIndex = 77
        Me.btnSaveClear.Text = "Clear"
        Me.btnSaveClear.UseVisualStyleBackColor = False
        '
        'btnSaveCalc
        '
        Me.btnSaveCalc.BackColor = System.Drawing.Color.Black
        Me.btnSaveCalc.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveCalc.ForeColor = System.Drawing.Color.Plum
        Me.btnSaveCalc.Location = New System.Drawing.Point(30, 276)
        Me.btnSaveCalc.Name = "btnSaveCalc"
        Me.btnSaveCalc.Size = New System.Drawing.Size(87, 32)
        Me.btnSaveCalc.TabIndex = 76
        Me.btnSaveCalc.Text = "Calculate"
        Me.btnSaveCalc.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(27, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 16)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Monthly Amount Needed:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(27, 178)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 16)
        Me.Label19.TabIndex = 70
        Me.Label19.Text = "Number of Years To Save:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(27, 149)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 16)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "Annual Interest Rate:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(27, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 16)
        Me.Label21.TabIndex = 68
        Me.Label21.Text = "Goal Amount:"
        '
        'txtSaveMonthlyAmt
        '
        Me.txtSaveMonthlyAmt.BackColor = System.Drawing.Color.Thistle
        Me.txtSaveMonthlyAmt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveMonthlyAmt.Location = New System.Drawing.Point(190, 207)
        Me.txtSaveMonthlyAmt.Name = "txtSaveMonthlyAmt"
        Me.txtSaveMonthlyAmt.ReadOnly = True
        Me.txtSaveMonthlyAmt.Size = New System.Drawing.Size(113, 23)
        Me.txtSaveMonthlyAmt.TabIndex = 63
        Me.txtSaveMonthlyAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveYears
        '
        Me.txtSaveYears.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveYears.Location = New System.Drawing.Point(190, 178)
        Me.txtSaveYears.Name = "txtSaveYears"
        Me.txtSaveYears.Size = New System.Drawing.Size(113, 23)
        Me.txtSaveYears.TabIndex = 8
        Me.txtSaveYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveIntRate
        '
        Me.txtSaveIntRate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveIntRate.Location = New System.Drawing.Point(190, 149)
        Me.txtSaveIntRate.Name = "txtSaveIntRate"
        Me.txtSaveIntRate.Size = New System.Drawing.Size(113, 23)
        Me.txtSaveIntRate.TabIndex = 7
        Me.txtSaveIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSaveAmount
        '
        Me.txtSaveAmount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveAmount.Location = New System.Drawing.Point(190, 120)
        Me.txtSaveAmount.Name = "txtSaveAmount"
        Me.txtSaveAmount.Size = New System.Drawing.Size(113, 23)
        Me.txtSaveAmount.TabIndex = 6
        Me.txtSaveAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSave
        '
        Me.btnSave.BackgroundImage = CType(resources.GetObject("btnSave.BackgroundImage"), System.Drawing.Image)
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(50, 160)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 50)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Savings"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Calculate How Much To Save To Meet A Future Goal")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnTime
        '
        Me.btnTime.BackgroundImage = CType(resources.GetObject("btnTime.BackgroundImage"), System.Drawing.Image)
        Me.btnTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTime.Location = New System.Drawing.Point(50, 110)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(80, 50)
        Me.btnTime.TabIndex = 1
        Me.btnTime.Text = "Time"
        Me.ToolTip1.SetToolTip(Me.btnTime, "Calculate How Long To Pay Off A Loan")
        Me.btnTime.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImage = CType(resources.GetObject("btnPrint.BackgroundImage"), System.Drawing.Image)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(50, 260)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 50)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Print"
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Print Preview Results")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnLoans
        '
        Me.btnLoans.BackgroundImage = CType(resources.GetObject("btnLoans.BackgroundImage"), System.Drawing.Image)
        Me.btnLoans.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoans.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoans.Location = New System.Drawing.Point(50, 60)
        Me.btnLoans.Name = "btnLoans"
        Me.btnLoans.Size = New System.Drawing.Size(80, 50)
        Me.btnLoans.TabIndex = 0
        Me.btnLoans.Text = "Loans"
        Me.ToolTip1.SetToolTip(Me.btnLoans, "Create A Loan Payment Schedule")
        Me.btnLoans.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(50, 310)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 50)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close MoneySmart$")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'picList
        '
        Me.picList.Image = CType(resources.GetObject("picList.Image"), System.Drawing.Image)
        Me.picList.Location = New System.Drawing.Point(27, 28)
        Me.picList.Name = "picList"
        Me.picList.Size = New System.Drawing.Size(473, 374)
        Me.picList.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picList.TabIndex = 0
        Me.picList.TabStop = False
        '
        'pnTime
        '
        Me.pnTime.BackColor = System.Drawing.Color.White
        Me.pnTime.Controls.Add(Me.Label22)
        Me.pnTime.Controls.Add(Me.Label11)
        Me.pnTime.Controls.Add(Me.txtTimeYears)
        Me.pnTime.Controls.Add(Me.Label10)
        Me.pnTime.Controls.Add(Me.btnTimeCopy)
        Me.pnTime.Controls.Add(Me.btnTimeClear)
        Me.pnTime.Controls.Add(Me.btnTimeCalc)
        Me.pnTime.Controls.Add(Me.Label15)
        Me.pnTime.Controls.Add(Me.Label16)
        Me.pnTime.Controls.Add(Me.Label17)
        Me.pnTime.Controls.Add(Me.Label18)
        Me.pnTime.Controls.Add(Me.txtTimeMonths)
        Me.pnTime.Controls.Add(Me.txtTimeMonthPymt)
        Me.pnTime.Controls.Add(Me.txtTimeIntRate)
        Me.pnTime.Controls.Add(Me.txtTimeAmount)
        Me.pnTime.Location = New System.Drawing.Point(238, 81)
        Me.pnTime.Name = "pnTime"
        Me.pnTime.Size = New System.Drawing.Size(330, 321)
        Me.pnTime.TabIndex = 42
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label22.Location = New System.Drawing.Point(27, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(276, 68)
        Me.Label22.TabIndex = 84
        Me.Label22.Text = "Use this calculator to determine how many months it will take to pay off a loan i" & _
            "f you commit to paying a fixed amount each month at a fixed interest rate."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(27, 233)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 16)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "= Number of Years:"
        '
        'txtTimeYears
        '
        Me.txtTimeYears.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtTimeYears.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeYears.Location = New System.Drawing.Point(190, 233)
        Me.txtTimeYears.Name = "txtTimeYears"
        Me.txtTimeYears.ReadOnly = True
        Me.txtTimeYears.Size = New System.Drawing.Size(113, 23)
        Me.txtTimeYears.TabIndex = 82
        Me.txtTimeYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label10.Location = New System.Drawing.Point(25, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(278, 22)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "How Long To Pay Off A Loan?"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnTimeCopy
        '
        Me.btnTimeCopy.BackColor = System.Drawing.Color.Black
        Me.btnTimeCopy.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeCopy.ForeColor = System.Drawing.Color.Aquamarine
        Me.btnTimeCopy.Location = New System.Drawing.Point(216, 276)
        Me.btnTimeCopy.Name = "btnTimeCopy"
        Me.btnTimeCopy.Size = New System.Drawing.Size(87, 32)
        Me.btnTimeCopy.TabIndex = 78
        Me.btnTimeCopy.Text = "Copy"
        Me.btnTimeCopy.UseVisualStyleBackColor = False
        '
        'btnTimeClear
        '
        Me.btnTimeClear.BackColor = System.Drawing.Color.Black
        Me.btnTimeClear.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeClear.ForeColor = System.Drawing.Color.Aquamarine
        Me.btnTimeClear.Location = New System.Drawing.Point(123, 276)
        Me.btnTimeClear.Name = "btnTimeClear"
        Me.btnTimeClear.Size = New System.Drawing.Size(87, 32)
        Me.btnTimeClear.TabIndex = 77
        Me.btnTimeClear.Text = "Clear"
        Me.btnTimeClear.UseVisualStyleBackColor = False
        '
        'btnTimeCalc
        '
        Me.btnTimeCalc.BackColor = System.Drawing.Color.Black
        Me.btnTimeCalc.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeCalc.ForeColor = System.Drawing.Color.Aquamarine
        Me.btnTimeCalc.Location = New System.Drawing.Point(30, 276)
        Me.btnTimeCalc.Name = "btnTimeCalc"
        Me.btnTimeCalc.Size = New System.Drawing.Size(87, 32)
        Me.btnTimeCalc.TabIndex = 76
        Me.btnTimeCalc.Text = "Calculate"
        Me.btnTimeCalc.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(27, 204)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(118, 16)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "Number of Months:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 175)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 16)
        Me.Label16.TabIndex = 70
        Me.Label16.Text = "Monthly Payment:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(27, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 16)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Annual Interest Rate:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(27, 117)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 16)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Loan Amount:"
        '
        'txtTimeMonths
        '
        Me.txtTimeMonths.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtTimeMonths.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeMonths.Location = New System.Drawing.Point(190, 204)
        Me.txtTimeMonths.Name = "txtTimeMonths"
        Me.txtTimeMonths.ReadOnly = True
        Me.txtTimeMonths.Size = New System.Drawing.Size(113, 23)
        Me.txtTimeMonths.TabIndex = 63
        Me.txtTimeMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeMonthPymt
        '
        Me.txtTimeMonthPymt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeMonthPymt.Location = New System.Drawing.Point(190, 175)
        Me.txtTimeMonthPymt.Name = "txtTimeMonthPymt"
        Me.txtTimeMonthPymt.Size = New System.Drawing.Size(113, 23)
        Me.txtTimeMonthPymt.TabIndex = 14
        Me.txtTimeMonthPymt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeIntRate
        '
        Me.txtTimeIntRate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeIntRate.Location = New System.Drawing.Point(190, 146)
        Me.txtTimeIntRate.Name = "txtTimeIntRate"
        Me.txtTimeIntRate.Size = New System.Drawing.Size(113, 23)
        Me.txtTimeIntRate.TabIndex = 13
        Me.txtTimeIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeAmount
        '
        Me.txtTimeAmount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeAmount.Location = New System.Drawing.Point(190, 117)
        Me.txtTimeAmount.Name = "txtTimeAmount"
        Me.txtTimeAmount.Size = New System.Drawing.Size(113, 23)
        Me.txtTimeAmount.TabIndex = 12
        Me.txtTimeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnFutureValue
        '
        Me.pnFutureValue.BackColor = System.Drawing.Color.White
        Me.pnFutureValue.Controls.Add(Me.Label30)
        Me.pnFutureValue.Controls.Add(Me.txtFVAmount)
        Me.pnFutureValue.Controls.Add(Me.Label24)
        Me.pnFutureValue.Controls.Add(Me.Label25)
        Me.pnFutureValue.Controls.Add(Me.btnFVCopy)
        Me.pnFutureValue.Controls.Add(Me.btnFVClear)
        Me.pnFutureValue.Controls.Add(Me.btnFVCalculate)
        Me.pnFutureValue.Controls.Add(Me.Label26)
        Me.pnFutureValue.Controls.Add(Me.Label27)
        Me.pnFutureValue.Controls.Add(Me.Label28)
        Me.pnFutureValue.Controls.Add(Me.Label29)
        Me.pnFutureValue.Controls.Add(Me.txtFVMonthlyAmt)
        Me.pnFutureValue.Controls.Add(Me.txtFVYears)
        Me.pnFutureValue.Controls.Add(Me.txtFVIntRate)
        Me.pnFutureValue.Controls.Add(Me.txtFVPresentValue)
        Me.pnFutureValue.Location = New System.Drawing.Point(146, 62)
        Me.pnFutureValue.Name = "pnFutureValue"
        Me.pnFutureValue.Size = New System.Drawing.Size(330, 321)
        Me.pnFutureValue.TabIndex = 44
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(27, 237)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(86, 16)
        Me.Label30.TabIndex = 82
        Me.Label30.Text = "Future Value:"
        '
        'txtFVAmount
        '
        Me.txtFVAmount.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtFVAmount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVAmount.Location = New System.Drawing.Point(190, 237)
        Me.txtFVAmount.Name = "txtFVAmount"
        Me.txtFVAmount.ReadOnly = True
        Me.txtFVAmount.Size = New System.Drawing.Size(113, 23)
        Me.txtFVAmount.TabIndex = 81
        Me.txtFVAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Goldenrod
        Me.Label24.Location = New System.Drawing.Point(27, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(282, 55)
        Me.Label24.TabIndex = 80
        Me.Label24.Text = "Use this calculator to determine how much your monthly investments will be worth " & _
            "at a fixed interest rate after a specified number of years."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Goldenrod
        Me.Label25.Location = New System.Drawing.Point(25, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(278, 22)
        Me.Label25.TabIndex = 79
        Me.Label25.Text = "Future Value"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnFVCopy
        '
        Me.btnFVCopy.BackColor = System.Drawing.Color.Black
        Me.btnFVCopy.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFVCopy.ForeColor = System.Drawing.Color.Gold
        Me.btnFVCopy.Location = New System.Drawing.Point(216, 276)
        Me.btnFVCopy.Name = "btnFVCopy"
        Me.btnFVCopy.Size = New System.Drawing.Size(87, 32)
        Me.btnFVCopy.TabIndex = 78
        Me.btnFVCopy.Text = "Copy"
        Me.btnFVCopy.UseVisualStyleBackColor = False
        '
        'btnFVClear
        '
        Me.btnFVClear.BackColor = System.Drawing.Color.Black
        Me.btnFVClear.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFVClear.ForeColor = System.Drawing.Color.Gold
        Me.btnFVClear.Location = New System.Drawing.Point(123, 276)
        Me.btnFVClear.Name = "btnFVClear"
        Me.btnFVClear.Size = New System.Drawing.Size(87, 32)
        Me.btnFVClear.TabIndex = 77
        Me.btnFVClear.Text = "Clear"
        Me.btnFVClear.UseVisualStyleBackColor = False
        '
        'btnFVCalculate
        '
        Me.btnFVCalculate.BackColor = System.Drawing.Color.Black
        Me.btnFVCalculate.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFVCalculate.ForeColor = System.Drawing.Color.Gold
        Me.btnFVCalculate.Location = New System.Drawing.Point(30, 276)
        Me.btnFVCalculate.Name = "btnFVCalculate"
        Me.btnFVCalculate.Size = New System.Drawing.Size(87, 32)
        Me.btnFVCalculate.TabIndex = 76
        Me.btnFVCalculate.Text = "Calculate"
        Me.btnFVCalculate.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(27, 207)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 16)
        Me.Label26.TabIndex = 71
        Me.Label26.Text = "Monthly Amount Saved:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(27, 178)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(160, 16)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "Number of Years To Save:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(27, 149)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(130, 16)
        Me.Label28.TabIndex = 69
        Me.Label28.Text = "Annual Interest Rate:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(27, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 16)
        Me.Label29.TabIndex = 68
        Me.Label29.Text = "Present Value:"
        '
        'txtFVMonthlyAmt
        '
        Me.txtFVMonthlyAmt.BackColor = System.Drawing.Color.White
        Me.txtFVMonthlyAmt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVMonthlyAmt.Location = New System.Drawing.Point(190, 207)
        Me.txtFVMonthlyAmt.Name = "txtFVMonthlyAmt"
        Me.txtFVMonthlyAmt.Size = New System.Drawing.Size(113, 23)
        Me.txtFVMonthlyAmt.TabIndex = 63
        Me.txtFVMonthlyAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVYears
        '
        Me.txtFVYears.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVYears.Location = New System.Drawing.Point(190, 178)
        Me.txtFVYears.Name = "txtFVYears"
        Me.txtFVYears.Size = New System.Drawing.Size(113, 23)
        Me.txtFVYears.TabIndex = 8
        Me.txtFVYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVIntRate
        '
        Me.txtFVIntRate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVIntRate.Location = New System.Drawing.Point(190, 149)
        Me.txtFVIntRate.Name = "txtFVIntRate"
        Me.txtFVIntRate.Size = New System.Drawing.Size(113, 23)
        Me.txtFVIntRate.TabIndex = 7
        Me.txtFVIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFVPresentValue
        '
        Me.txtFVPresentValue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVPresentValue.Location = New System.Drawing.Point(190, 120)
        Me.txtFVPresentValue.Name = "txtFVPresentValue"
        Me.txtFVPresentValue.Size = New System.Drawing.Size(113, 23)
        Me.txtFVPresentValue.TabIndex = 6
        Me.txtFVPresentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFutureValue
        '
        Me.btnFutureValue.BackgroundImage = CType(resources.GetObject("btnFutureValue.BackgroundImage"), System.Drawing.Image)
        Me.btnFutureValue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFutureValue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFutureValue.Location = New System.Drawing.Point(50, 210)
        Me.btnFutureValue.Name = "btnFutureValue"
        Me.btnFutureValue.Size = New System.Drawing.Size(80, 50)
        Me.btnFutureValue.TabIndex = 44
        Me.btnFutureValue.Text = "Future"
        Me.ToolTip1.SetToolTip(Me.btnFutureValue, "Calculate Future Value")
        Me.btnFutureValue.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.Black
        Me.btnAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnAbout.Location = New System.Drawing.Point(427, 365)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(22, 25)
        Me.btnAbout.TabIndex = 45
        Me.btnAbout.Text = "!"
        Me.ToolTip1.SetToolTip(Me.btnAbout, "Open About...")
        Me.btnAbout.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Black
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.Yellow
        Me.btnHelp.Location = New System.Drawing.Point(405, 365)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(22, 25)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.Text = "?"
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Print Preview Help File")
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(529, 434)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.pnFutureValue)
        Me.Controls.Add(Me.btnFutureValue)
        Me.Controls.Add(Me.pnSave)
        Me.Controls.Add(Me.pnLoans)
        Me.Controls.Add(Me.pnTime)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnTime)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnLoans)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.picList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MoneySmart$"
        Me.pnLoans.ResumeLayout(False)
        Me.pnLoans.PerformLayout()
        Me.pnSave.ResumeLayout(False)
        Me.pnSave.PerformLayout()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTime.ResumeLayout(False)
        Me.pnTime.PerformLayout()
        Me.pnFutureValue.ResumeLayout(False)
        Me.pnFutureValue.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picList As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnLoans As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnTime As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnLoans As System.Windows.Forms.Panel
    Friend WithEvents btnLoanCopy As System.Windows.Forms.Button
    Friend WithEvents btnLoanClear As System.Windows.Forms.Button
    Friend WithEvents btnLoanCalc As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalInt As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPymts As System.Windows.Forms.TextBox
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtYears As System.Windows.Forms.TextBox
    Friend WithEvents txtIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnTime As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnTimeCopy As System.Windows.Forms.Button
    Friend WithEvents btnTimeClear As System.Windows.Forms.Button
    Friend WithEvents btnTimeCalc As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTimeMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeMonthPymt As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeAmount As System.Windows.Forms.TextBox
    Friend WithEvents pnSave As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCopy As System.Windows.Forms.Button
    Friend WithEvents btnSaveClear As System.Windows.Forms.Button
    Friend WithEvents btnSaveCalc As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSaveMonthlyAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveYears As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTimeYears As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnFutureValue As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnFVCopy As System.Windows.Forms.Button
    Friend WithEvents btnFVClear As System.Windows.Forms.Button
    Friend WithEvents btnFVCalculate As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtFVMonthlyAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtFVYears As System.Windows.Forms.TextBox
    Friend WithEvents txtFVIntRate As System.Windows.Forms.TextBox
    Friend WithEvents txtFVPresentValue As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtFVAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnFutureValue As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
