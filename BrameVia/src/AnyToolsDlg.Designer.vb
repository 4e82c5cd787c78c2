Partial Class AnyToolsDlg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnyToolsDlg))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pCalendar = New System.Windows.Forms.Panel
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.pClock = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.pCalc = New System.Windows.Forms.Panel
        Me.txtResults = New System.Windows.Forms.TextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnPercent = New System.Windows.Forms.Button
        Me.btnClearEntry = New System.Windows.Forms.Button
        Me.btnEquals = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSubtract = New System.Windows.Forms.Button
        Me.btnMultiply = New System.Windows.Forms.Button
        Me.btnDivide = New System.Windows.Forms.Button
        Me.btnPlusMinus = New System.Windows.Forms.Button
        Me.btnPeriod = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.btn0 = New System.Windows.Forms.Button
        Me.pFinance = New System.Windows.Forms.Panel
        Me.btnFinanceCopy = New System.Windows.Forms.Button
        Me.btnFinanceClear = New System.Windows.Forms.Button
        Me.btnFinanceCalc = New System.Windows.Forms.Button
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
        Me.pConverter = New System.Windows.Forms.Panel
        Me.btnConvertCalc = New System.Windows.Forms.Button
        Me.cboTo = New System.Windows.Forms.ComboBox
        Me.cboFrom = New System.Windows.Forms.ComboBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtConvertResults = New System.Windows.Forms.TextBox
        Me.txtConvertNum = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.pTicTacToe = New System.Windows.Forms.Panel
        Me.btnTTT8 = New System.Windows.Forms.Button
        Me.btnTTT7 = New System.Windows.Forms.Button
        Me.btnTTT6 = New System.Windows.Forms.Button
        Me.btnTTT5 = New System.Windows.Forms.Button
        Me.btnTTT4 = New System.Windows.Forms.Button
        Me.btnTTT3 = New System.Windows.Forms.Button
        Me.btnTTT2 = New System.Windows.Forms.Button
        Me.btnTTT1 = New System.Windows.Forms.Button
        Me.btnTTT0 = New System.Windows.Forms.Button
        Me.lblTurn = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDraws = New System.Windows.Forms.TextBox
        Me.txtGames = New System.Windows.Forms.TextBox
        Me.txtScore2 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtScore1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pCalendar.SuspendLayout()
        Me.pClock.SuspendLayout()
        Me.pCalc.SuspendLayout()
        Me.pFinance.SuspendLayout()
        Me.pConverter.SuspendLayout()
        Me.pTicTacToe.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(27, 175)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 28)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(96, 175)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(62, 28)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pCalendar
        '
        Me.pCalendar.Controls.Add(Me.MonthCalendar1)
        Me.pCalendar.Location = New System.Drawing.Point(1, 1)
        Me.pCalendar.Name = "pCalendar"
        Me.pCalendar.Size = New System.Drawing.Size(188, 169)
        Me.pCalendar.TabIndex = 7
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(4, 5)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowTodayCircle = False
        Me.MonthCalendar1.TabIndex = 1
        '
        'pClock
        '
        Me.pClock.Controls.Add(Me.DateTimePicker1)
        Me.pClock.Location = New System.Drawing.Point(204, 1)
        Me.pClock.Name = "pClock"
        Me.pClock.Size = New System.Drawing.Size(197, 58)
        Me.pClock.TabIndex = 8
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(16, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(166, 32)
        Me.DateTimePicker1.TabIndex = 0
        '
        'pCalc
        '
        Me.pCalc.Controls.Add(Me.txtResults)
        Me.pCalc.Controls.Add(Me.btnClear)
        Me.pCalc.Controls.Add(Me.btnPercent)
        Me.pCalc.Controls.Add(Me.btnClearEntry)
        Me.pCalc.Controls.Add(Me.btnEquals)
        Me.pCalc.Controls.Add(Me.btnAdd)
        Me.pCalc.Controls.Add(Me.btnSubtract)
        Me.pCalc.Controls.Add(Me.btnMultiply)
        Me.pCalc.Controls.Add(Me.btnDivide)
        Me.pCalc.Controls.Add(Me.btnPlusMinus)
        Me.pCalc.Controls.Add(Me.btnPeriod)
        Me.pCalc.Controls.Add(Me.btn9)
        Me.pCalc.Controls.Add(Me.btn8)
        Me.pCalc.Controls.Add(Me.btn7)
        Me.pCalc.Controls.Add(Me.btn6)
        Me.pCalc.Controls.Add(Me.btn5)
        Me.pCalc.Controls.Add(Me.btn4)
        Me.pCalc.Controls.Add(Me.btn3)
        Me.pCalc.Controls.Add(Me.btn2)
        Me.pCalc.Controls.Add(Me.btn1)
        Me.pCalc.Controls.Add(Me.btn0)
        Me.pCalc.Location = New System.Drawing.Point(407, 1)
        Me.pCalc.Name = "pCalc"
        Me.pCalc.Size = New System.Drawing.Size(197, 174)
        Me.pCalc.TabIndex = 10
        '
        'txtResults
        '
        Me.txtResults.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResults.Location = New System.Drawing.Point(6, 7)
        Me.txtResults.Name = "txtResults"
        Me.txtResults.Size = New System.Drawing.Size(180, 26)
        Me.txtResults.TabIndex = 20
        Me.txtResults.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(155, 36)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(32, 32)
        Me.btnClear.TabIndex = 19
        Me.btnClear.Text = "C"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnPercent
        '
        Me.btnPercent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPercent.Location = New System.Drawing.Point(155, 104)
        Me.btnPercent.Name = "btnPercent"
        Me.btnPercent.Size = New System.Drawing.Size(32, 31)
        Me.btnPercent.TabIndex = 18
        Me.btnPercent.Text = "%"
        Me.btnPercent.UseVisualStyleBackColor = True
        '
        'btnClearEntry
        '
        Me.btnClearEntry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearEntry.Location = New System.Drawing.Point(155, 70)
        Me.btnClearEntry.Name = "btnClearEntry"
        Me.btnClearEntry.Size = New System.Drawing.Size(32, 32)
        Me.btnClearEntry.TabIndex = 17
        Me.btnClearEntry.Text = "CE"
        Me.btnClearEntry.UseVisualStyleBackColor = True
        '
        'btnEquals
        '
        Me.btnEquals.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEquals.Location = New System.Drawing.Point(155, 137)
        Me.btnEquals.Name = "btnEquals"
        Me.btnEquals.Size = New System.Drawing.Size(32, 32)
        Me.btnEquals.TabIndex = 16
        Me.btnEquals.Text = "="
        Me.btnEquals.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(117, 137)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(32, 32)
        Me.btnAdd.TabIndex = 15
        Me.btnAdd.Text = "+"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnSubtract
        '
        Me.btnSubtract.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubtract.Location = New System.Drawing.Point(117, 104)
        Me.btnSubtract.Name = "btnSubtract"
        Me.btnSubtract.Size = New System.Drawing.Size(32, 32)
        Me.btnSubtract.TabIndex = 14
        Me.btnSubtract.Text = "-"
        Me.btnSubtract.UseVisualStyleBackColor = True
        '
        'btnMultiply
        '
        Me.btnMultiply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMultiply.Location = New System.Drawing.Point(117, 70)
        Me.btnMultiply.Name = "btnMultiply"
        Me.btnMultiply.Size = New System.Drawing.Size(32, 32)
        Me.btnMultiply.TabIndex = 13
        Me.btnMultiply.Text = "*"
        Me.btnMultiply.UseVisualStyleBackColor = True
        '
        'btnDivide
        '
        Me.btnDivide.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDivide.Location = New System.Drawing.Point(117, 36)
        Me.btnDivide.Name = "btnDivide"
        Me.btnDivide.Size = New System.Drawing.Size(32, 32)
        Me.btnDivide.TabIndex = 12
        Me.btnDivide.Text = "/"
        Me.btnDivide.UseVisualStyleBackColor = True
        '
        'btnPlusMinus
        '
        Me.btnPlusMinus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlusMinus.Location = New System.Drawing.Point(41, 137)
        Me.btnPlusMinus.Name = "btnPlusMinus"
        Me.btnPlusMinus.Size = New System.Drawing.Size(32, 32)
        Me.btnPlusMinus.TabIndex = 11
        Me.btnPlusMinus.Text = "+/-"
        Me.btnPlusMinus.UseVisualStyleBackColor = True
        '
        'btnPeriod
        '
        Me.btnPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriod.Location = New System.Drawing.Point(79, 137)
        Me.btnPeriod.Name = "btnPeriod"
        Me.btnPeriod.Size = New System.Drawing.Size(32, 32)
        Me.btnPeriod.TabIndex = 10
        Me.btnPeriod.Text = "."
        Me.btnPeriod.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(79, 36)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(32, 32)
        Me.btn9.TabIndex = 9
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(41, 36)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(32, 32)
        Me.btn8.TabIndex = 8
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(3, 36)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(32, 32)
        Me.btn7.TabIndex = 7
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(79, 70)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(32, 32)
        Me.btn6.TabIndex = 6
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(41, 70)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(32, 32)
        Me.btn5.TabIndex = 5
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(3, 70)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(32, 32)
        Me.btn4.TabIndex = 4
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(79, 104)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(32, 32)
        Me.btn3.TabIndex = 3
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(41, 104)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(32, 32)
        Me.btn2.TabIndex = 2
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(3, 104)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(32, 32)
        Me.btn1.TabIndex = 1
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(3, 137)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(32, 32)
        Me.btn0.TabIndex = 0
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'pFinance
        '
        Me.pFinance.Controls.Add(Me.btnFinanceCopy)
        Me.pFinance.Controls.Add(Me.btnFinanceClear)
        Me.pFinance.Controls.Add(Me.btnFinanceCalc)
        Me.pFinance.Controls.Add(Me.Label8)
        Me.pFinance.Controls.Add(Me.Label7)
        Me.pFinance.Controls.Add(Me.Label6)
        Me.pFinance.Controls.Add(Me.Label5)
        Me.pFinance.Controls.Add(Me.Label4)
        Me.pFinance.Controls.Add(Me.Label3)
        Me.pFinance.Controls.Add(Me.Label2)
        Me.pFinance.Controls.Add(Me.Label1)
        Me.pFinance.Controls.Add(Me.txtBalance)
        Me.pFinance.Controls.Add(Me.txtPayment)
        Me.pFinance.Controls.Add(Me.txtTotalInt)
        Me.pFinance.Controls.Add(Me.txtTotalPymts)
        Me.pFinance.Controls.Add(Me.txtMonths)
        Me.pFinance.Controls.Add(Me.txtYears)
        Me.pFinance.Controls.Add(Me.txtIntRate)
        Me.pFinance.Controls.Add(Me.txtLoanAmt)
        Me.pFinance.Location = New System.Drawing.Point(204, 65)
        Me.pFinance.Name = "pFinance"
        Me.pFinance.Size = New System.Drawing.Size(197, 223)
        Me.pFinance.TabIndex = 11
        '
        'btnFinanceCopy
        '
        Me.btnFinanceCopy.Location = New System.Drawing.Point(68, 197)
        Me.btnFinanceCopy.Name = "btnFinanceCopy"
        Me.btnFinanceCopy.Size = New System.Drawing.Size(62, 21)
        Me.btnFinanceCopy.TabIndex = 18
        Me.btnFinanceCopy.Text = "Copy"
        Me.btnFinanceCopy.UseVisualStyleBackColor = True
        '
        'btnFinanceClear
        '
        Me.btnFinanceClear.Location = New System.Drawing.Point(130, 197)
        Me.btnFinanceClear.Name = "btnFinanceClear"
        Me.btnFinanceClear.Size = New System.Drawing.Size(62, 21)
        Me.btnFinanceClear.TabIndex = 17
        Me.btnFinanceClear.Text = "Clear"
        Me.btnFinanceClear.UseVisualStyleBackColor = True
        '
        'btnFinanceCalc
        '
        Me.btnFinanceCalc.Location = New System.Drawing.Point(7, 197)
        Me.btnFinanceCalc.Name = "btnFinanceCalc"
        Me.btnFinanceCalc.Size = New System.Drawing.Size(62, 21)
        Me.btnFinanceCalc.TabIndex = 16
        Me.btnFinanceCalc.Text = "Calculate"
        Me.btnFinanceCalc.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Ending Balance:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Monthly Payment:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Total Interest:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Total Payments:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Term (Months):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Number of Years:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Annual Interest Rate:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Loan Amount:"
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtBalance.Location = New System.Drawing.Point(99, 168)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(93, 20)
        Me.txtBalance.TabIndex = 7
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPayment
        '
        Me.txtPayment.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPayment.Location = New System.Drawing.Point(99, 145)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.ReadOnly = True
        Me.txtPayment.Size = New System.Drawing.Size(93, 20)
        Me.txtPayment.TabIndex = 6
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalInt
        '
        Me.txtTotalInt.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtTotalInt.Location = New System.Drawing.Point(99, 122)
        Me.txtTotalInt.Name = "txtTotalInt"
        Me.txtTotalInt.ReadOnly = True
        Me.txtTotalInt.Size = New System.Drawing.Size(93, 20)
        Me.txtTotalInt.TabIndex = 5
        Me.txtTotalInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalPymts
        '
        Me.txtTotalPymts.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtTotalPymts.Location = New System.Drawing.Point(99, 99)
        Me.txtTotalPymts.Name = "txtTotalPymts"
        Me.txtTotalPymts.ReadOnly = True
        Me.txtTotalPymts.Size = New System.Drawing.Size(93, 20)
        Me.txtTotalPymts.TabIndex = 4
        Me.txtTotalPymts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMonths
        '
        Me.txtMonths.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtMonths.Location = New System.Drawing.Point(117, 76)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.ReadOnly = True
        Me.txtMonths.Size = New System.Drawing.Size(75, 20)
        Me.txtMonths.TabIndex = 3
        Me.txtMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYears
        '
        Me.txtYears.Location = New System.Drawing.Point(117, 53)
        Me.txtYears.Name = "txtYears"
        Me.txtYears.Size = New System.Drawing.Size(75, 20)
        Me.txtYears.TabIndex = 2
        Me.txtYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIntRate
        '
        Me.txtIntRate.Location = New System.Drawing.Point(117, 30)
        Me.txtIntRate.Name = "txtIntRate"
        Me.txtIntRate.Size = New System.Drawing.Size(75, 20)
        Me.txtIntRate.TabIndex = 1
        Me.txtIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmt
        '
        Me.txtLoanAmt.Location = New System.Drawing.Point(99, 7)
        Me.txtLoanAmt.Name = "txtLoanAmt"
        Me.txtLoanAmt.Size = New System.Drawing.Size(93, 20)
        Me.txtLoanAmt.TabIndex = 0
        Me.txtLoanAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pConverter
        '
        Me.pConverter.Controls.Add(Me.btnConvertCalc)
        Me.pConverter.Controls.Add(Me.cboTo)
        Me.pConverter.Controls.Add(Me.cboFrom)
        Me.pConverter.Controls.Add(Me.cboType)
        Me.pConverter.Controls.Add(Me.txtConvertResults)
        Me.pConverter.Controls.Add(Me.txtConvertNum)
        Me.pConverter.Controls.Add(Me.Label13)
        Me.pConverter.Controls.Add(Me.Label12)
        Me.pConverter.Controls.Add(Me.Label11)
        Me.pConverter.Controls.Add(Me.Label10)
        Me.pConverter.Controls.Add(Me.Label9)
        Me.pConverter.Location = New System.Drawing.Point(5, 294)
        Me.pConverter.Name = "pConverter"
        Me.pConverter.Size = New System.Drawing.Size(277, 174)
        Me.pConverter.TabIndex = 12
        '
        'btnConvertCalc
        '
        Me.btnConvertCalc.Location = New System.Drawing.Point(128, 144)
        Me.btnConvertCalc.Name = "btnConvertCalc"
        Me.btnConvertCalc.Size = New System.Drawing.Size(92, 21)
        Me.btnConvertCalc.TabIndex = 19
        Me.btnConvertCalc.Text = "Calculate"
        Me.btnConvertCalc.UseVisualStyleBackColor = True
        '
        'cboTo
        '
        Me.cboTo.FormattingEnabled = True
        Me.cboTo.Location = New System.Drawing.Point(92, 66)
        Me.cboTo.Name = "cboTo"
        Me.cboTo.Size = New System.Drawing.Size(169, 21)
        Me.cboTo.TabIndex = 18
        '
        'cboFrom
        '
        Me.cboFrom.FormattingEnabled = True
        Me.cboFrom.Location = New System.Drawing.Point(92, 38)
        Me.cboFrom.Name = "cboFrom"
        Me.cboFrom.Size = New System.Drawing.Size(169, 21)
        Me.cboFrom.TabIndex = 17
        '
        'cboType
        '
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(92, 11)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(169, 21)
        Me.cboType.TabIndex = 16
        '
        'txtConvertResults
        '
        Me.txtConvertResults.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtConvertResults.Location = New System.Drawing.Point(91, 118)
        Me.txtConvertResults.Name = "txtConvertResults"
        Me.txtConvertResults.Size = New System.Drawing.Size(170, 20)
        Me.txtConvertResults.TabIndex = 15
        Me.txtConvertResults.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtConvertNum
        '
        Me.txtConvertNum.Location = New System.Drawing.Point(91, 92)
        Me.txtConvertNum.Name = "txtConvertNum"
        Me.txtConvertNum.Size = New System.Drawing.Size(170, 20)
        Me.txtConvertNum.TabIndex = 14
        Me.txtConvertNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Results:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Enter Number:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Convert To:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Convert From:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Type:"
        '
        'pTicTacToe
        '
        Me.pTicTacToe.Controls.Add(Me.btnTTT8)
        Me.pTicTacToe.Controls.Add(Me.btnTTT7)
        Me.pTicTacToe.Controls.Add(Me.btnTTT6)
        Me.pTicTacToe.Controls.Add(Me.btnTTT5)
        Me.pTicTacToe.Controls.Add(Me.btnTTT4)
        Me.pTicTacToe.Controls.Add(Me.btnTTT3)
        Me.pTicTacToe.Controls.Add(Me.btnTTT2)
        Me.pTicTacToe.Controls.Add(Me.btnTTT1)
        Me.pTicTacToe.Controls.Add(Me.btnTTT0)
        Me.pTicTacToe.Controls.Add(Me.lblTurn)
        Me.pTicTacToe.Controls.Add(Me.GroupBox1)
        Me.pTicTacToe.Controls.Add(Me.Label15)
        Me.pTicTacToe.Controls.Add(Me.Label14)
        Me.pTicTacToe.Location = New System.Drawing.Point(407, 181)
        Me.pTicTacToe.Name = "pTicTacToe"
        Me.pTicTacToe.Size = New System.Drawing.Size(350, 238)
        Me.pTicTacToe.TabIndex = 13
        '
        'btnTTT8
        '
        Me.btnTTT8.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT8.Location = New System.Drawing.Point(285, 136)
        Me.btnTTT8.Name = "btnTTT8"
        Me.btnTTT8.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT8.TabIndex = 23
        Me.btnTTT8.UseVisualStyleBackColor = True
        '
        'btnTTT7
        '
        Me.btnTTT7.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT7.Location = New System.Drawing.Point(229, 136)
        Me.btnTTT7.Name = "btnTTT7"
        Me.btnTTT7.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT7.TabIndex = 22
        Me.btnTTT7.UseVisualStyleBackColor = True
        '
        'btnTTT6
        '
        Me.btnTTT6.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT6.Location = New System.Drawing.Point(173, 136)
        Me.btnTTT6.Name = "btnTTT6"
        Me.btnTTT6.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT6.TabIndex = 21
        Me.btnTTT6.UseVisualStyleBackColor = True
        '
        'btnTTT5
        '
        Me.btnTTT5.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT5.Location = New System.Drawing.Point(285, 73)
        Me.btnTTT5.Name = "btnTTT5"
        Me.btnTTT5.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT5.TabIndex = 20
        Me.btnTTT5.UseVisualStyleBackColor = True
        '
        'btnTTT4
        '
        Me.btnTTT4.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT4.Location = New System.Drawing.Point(229, 73)
        Me.btnTTT4.Name = "btnTTT4"
        Me.btnTTT4.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT4.TabIndex = 19
        Me.btnTTT4.UseVisualStyleBackColor = True
        '
        'btnTTT3
        '
        Me.btnTTT3.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT3.Location = New System.Drawing.Point(173, 73)
        Me.btnTTT3.Name = "btnTTT3"
        Me.btnTTT3.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT3.TabIndex = 18
        Me.btnTTT3.UseVisualStyleBackColor = True
        '
        'btnTTT2
        '
        Me.btnTTT2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT2.Location = New System.Drawing.Point(285, 8)
        Me.btnTTT2.Name = "btnTTT2"
        Me.btnTTT2.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT2.TabIndex = 17
        Me.btnTTT2.UseVisualStyleBackColor = True
        '
        'btnTTT1
        '
        Me.btnTTT1.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT1.Location = New System.Drawing.Point(229, 8)
        Me.btnTTT1.Name = "btnTTT1"
        Me.btnTTT1.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT1.TabIndex = 16
        Me.btnTTT1.UseVisualStyleBackColor = True
        '
        'btnTTT0
        '
        Me.btnTTT0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTT0.Location = New System.Drawing.Point(173, 8)
        Me.btnTTT0.Name = "btnTTT0"
        Me.btnTTT0.Size = New System.Drawing.Size(50, 59)
        Me.btnTTT0.TabIndex = 15
        Me.btnTTT0.UseVisualStyleBackColor = True
        '
        'lblTurn
        '
        Me.lblTurn.AutoSize = True
        Me.lblTurn.Location = New System.Drawing.Point(38, 208)
        Me.lblTurn.Name = "lblTurn"
        Me.lblTurn.Size = New System.Drawing.Size(285, 13)
        Me.lblTurn.TabIndex = 14
        Me.lblTurn.Text = "Player One - Your Turn Now... Player Two - You're up next!"
        Me.lblTurn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDraws)
        Me.GroupBox1.Controls.Add(Me.txtGames)
        Me.GroupBox1.Controls.Add(Me.txtScore2)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtScore1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 130)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scores"
        '
        'txtDraws
        '
        Me.txtDraws.Location = New System.Drawing.Point(71, 97)
        Me.txtDraws.Name = "txtDraws"
        Me.txtDraws.Size = New System.Drawing.Size(66, 20)
        Me.txtDraws.TabIndex = 20
        Me.txtDraws.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGames
        '
        Me.txtGames.Location = New System.Drawing.Point(71, 72)
        Me.txtGames.Name = "txtGames"
        Me.txtGames.Size = New System.Drawing.Size(66, 20)
        Me.txtGames.TabIndex = 19
        Me.txtGames.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScore2
        '
        Me.txtScore2.Location = New System.Drawing.Point(71, 46)
        Me.txtScore2.Name = "txtScore2"
        Me.txtScore2.Size = New System.Drawing.Size(66, 20)
        Me.txtScore2.TabIndex = 18
        Me.txtScore2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Draws"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 75)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Games"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Player 2"
        '
        'txtScore1
        '
        Me.txtScore1.Location = New System.Drawing.Point(71, 19)
        Me.txtScore1.Name = "txtScore1"
        Me.txtScore1.Size = New System.Drawing.Size(66, 20)
        Me.txtScore1.TabIndex = 14
        Me.txtScore1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Player 1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Go ahead... relax your brain!"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 22)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "TicTacToe"
        '
        'AnyToolsDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 475)
        Me.Controls.Add(Me.pTicTacToe)
        Me.Controls.Add(Me.pConverter)
        Me.Controls.Add(Me.pFinance)
        Me.Controls.Add(Me.pCalc)
        Me.Controls.Add(Me.pClock)
        Me.Controls.Add(Me.pCalendar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnyToolsDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tools"
        Me.pCalendar.ResumeLayout(False)
        Me.pClock.ResumeLayout(False)
        Me.pCalc.ResumeLayout(False)
        Me.pCalc.PerformLayout()
        Me.pFinance.ResumeLayout(False)
        Me.pFinance.PerformLayout()
        Me.pConverter.ResumeLayout(False)
        Me.pConverter.PerformLayout()
        Me.pTicTacToe.ResumeLayout(False)
        Me.pTicTacToe.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
