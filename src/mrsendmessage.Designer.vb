<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mrsendmessage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mrsendmessage))
        Me.TabControlHelp = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DGContacts = New System.Windows.Forms.DataGridView()
        Me.CFullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panelBalance = New System.Windows.Forms.Panel()
        Me.labelBalance = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.buttonSendMessage = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbminute = New System.Windows.Forms.ComboBox()
        Me.cbhour = New System.Windows.Forms.ComboBox()
        Me.dtptosend = New System.Windows.Forms.DateTimePicker()
        Me.ComboBoxGMT = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxSenderId = New System.Windows.Forms.ComboBox()
        Me.groupBoxMessageText = New System.Windows.Forms.GroupBox()
        Me.labelCounter = New System.Windows.Forms.Label()
        Me.RadioButtonLatin = New System.Windows.Forms.RadioButton()
        Me.RadioButtonUnicode = New System.Windows.Forms.RadioButton()
        Me.TextBoxMessageText = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlConnection = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlVersion = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblNewVersion = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pictureBoxLoading = New System.Windows.Forms.PictureBox()
        Me.lblNotification = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBoxCountry = New System.Windows.Forms.ComboBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ButtonGetSenderId = New System.Windows.Forms.Button()
        Me.labelForgetPassword = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textBoxUserName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textBoxPassword = New System.Windows.Forms.TextBox()
        Me.TabPageHelp = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BGWSendMessage = New System.ComponentModel.BackgroundWorker()
        Me.bwGetBalance = New System.ComponentModel.BackgroundWorker()
        Me.toolTipObejcts = New System.Windows.Forms.ToolTip(Me.components)
        Me.ArrayOfStringBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabControlHelp.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBalance.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.groupBoxMessageText.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlConnection.SuspendLayout()
        Me.pnlVersion.SuspendLayout()
        CType(Me.pictureBoxLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageHelp.SuspendLayout()
        CType(Me.ArrayOfStringBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlHelp
        '
        Me.TabControlHelp.Controls.Add(Me.TabPage1)
        Me.TabControlHelp.Controls.Add(Me.TabPage2)
        Me.TabControlHelp.Controls.Add(Me.TabPageHelp)
        Me.TabControlHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlHelp.Location = New System.Drawing.Point(0, 2)
        Me.TabControlHelp.Name = "TabControlHelp"
        Me.TabControlHelp.SelectedIndex = 0
        Me.TabControlHelp.Size = New System.Drawing.Size(633, 376)
        Me.TabControlHelp.TabIndex = 33
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.DGContacts)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.panelBalance)
        Me.TabPage1.Controls.Add(Me.buttonSendMessage)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.groupBoxMessageText)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(625, 350)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Send Message"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(323, 287)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(281, 15)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "* you can add, edit and delete mobiles from the list"
        '
        'DGContacts
        '
        Me.DGContacts.BackgroundColor = System.Drawing.Color.Lavender
        Me.DGContacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGContacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CFullName, Me.CMobile})
        Me.DGContacts.Location = New System.Drawing.Point(320, 60)
        Me.DGContacts.Name = "DGContacts"
        Me.DGContacts.Size = New System.Drawing.Size(284, 221)
        Me.DGContacts.TabIndex = 46
        '
        'CFullName
        '
        Me.CFullName.HeaderText = "FullName"
        Me.CFullName.Name = "CFullName"
        Me.CFullName.ReadOnly = True
        Me.CFullName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CFullName.Width = 120
        '
        'CMobile
        '
        Me.CMobile.HeaderText = "Mobile"
        Me.CMobile.Name = "CMobile"
        Me.CMobile.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CMobile.Width = 120
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(317, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(292, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "The message will be sent to the following numbers"
        '
        'panelBalance
        '
        Me.panelBalance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelBalance.Controls.Add(Me.labelBalance)
        Me.panelBalance.Controls.Add(Me.Label8)
        Me.panelBalance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelBalance.Location = New System.Drawing.Point(425, 4)
        Me.panelBalance.Name = "panelBalance"
        Me.panelBalance.Size = New System.Drawing.Size(179, 18)
        Me.panelBalance.TabIndex = 43
        '
        'labelBalance
        '
        Me.labelBalance.AutoSize = True
        Me.labelBalance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labelBalance.ForeColor = System.Drawing.Color.Red
        Me.labelBalance.Location = New System.Drawing.Point(65, 2)
        Me.labelBalance.Name = "labelBalance"
        Me.labelBalance.Size = New System.Drawing.Size(14, 13)
        Me.labelBalance.TabIndex = 22
        Me.labelBalance.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(4, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Balance"
        '
        'buttonSendMessage
        '
        Me.buttonSendMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonSendMessage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.buttonSendMessage.Location = New System.Drawing.Point(368, 312)
        Me.buttonSendMessage.Name = "buttonSendMessage"
        Me.buttonSendMessage.Size = New System.Drawing.Size(200, 23)
        Me.buttonSendMessage.TabIndex = 41
        Me.buttonSendMessage.Text = "Send Now"
        Me.buttonSendMessage.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(224, 331)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 26)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "© Jalnerel.com"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CheckBox1.Location = New System.Drawing.Point(9, 224)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(116, 17)
        Me.CheckBox1.TabIndex = 38
        Me.CheckBox1.Text = "Schedule message"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.cbminute)
        Me.GroupBox3.Controls.Add(Me.cbhour)
        Me.GroupBox3.Controls.Add(Me.dtptosend)
        Me.GroupBox3.Controls.Add(Me.ComboBoxGMT)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox3.Location = New System.Drawing.Point(7, 242)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(301, 79)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(213, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(145, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "hh"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Date"
        '
        'cbminute
        '
        Me.cbminute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbminute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbminute.FormattingEnabled = True
        Me.cbminute.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cbminute.Location = New System.Drawing.Point(242, 46)
        Me.cbminute.Name = "cbminute"
        Me.cbminute.Size = New System.Drawing.Size(43, 21)
        Me.cbminute.TabIndex = 57
        '
        'cbhour
        '
        Me.cbhour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbhour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbhour.FormattingEnabled = True
        Me.cbhour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cbhour.Location = New System.Drawing.Point(170, 46)
        Me.cbhour.Name = "cbhour"
        Me.cbhour.Size = New System.Drawing.Size(39, 21)
        Me.cbhour.TabIndex = 56
        '
        'dtptosend
        '
        Me.dtptosend.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtptosend.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.dtptosend.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtptosend.CalendarTitleBackColor = System.Drawing.Color.White
        Me.dtptosend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtptosend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtptosend.Location = New System.Drawing.Point(47, 46)
        Me.dtptosend.MinDate = New Date(2007, 7, 2, 0, 0, 0, 0)
        Me.dtptosend.Name = "dtptosend"
        Me.dtptosend.Size = New System.Drawing.Size(86, 20)
        Me.dtptosend.TabIndex = 55
        Me.dtptosend.Value = New Date(2007, 7, 4, 0, 0, 0, 0)
        '
        'ComboBoxGMT
        '
        Me.ComboBoxGMT.DisplayMember = "(none)Text"
        Me.ComboBoxGMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGMT.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ComboBoxGMT.FormattingEnabled = True
        Me.ComboBoxGMT.Location = New System.Drawing.Point(47, 19)
        Me.ComboBoxGMT.Name = "ComboBoxGMT"
        Me.ComboBoxGMT.Size = New System.Drawing.Size(238, 21)
        Me.ComboBoxGMT.TabIndex = 22
        Me.ComboBoxGMT.ValueMember = "Value"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "GMT"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBoxSenderId)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox2.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(301, 54)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "User Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Sender ID"
        '
        'ComboBoxSenderId
        '
        Me.ComboBoxSenderId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSenderId.FormattingEnabled = True
        Me.ComboBoxSenderId.Location = New System.Drawing.Point(75, 23)
        Me.ComboBoxSenderId.Name = "ComboBoxSenderId"
        Me.ComboBoxSenderId.Size = New System.Drawing.Size(117, 21)
        Me.ComboBoxSenderId.TabIndex = 18
        '
        'groupBoxMessageText
        '
        Me.groupBoxMessageText.Controls.Add(Me.labelCounter)
        Me.groupBoxMessageText.Controls.Add(Me.RadioButtonLatin)
        Me.groupBoxMessageText.Controls.Add(Me.RadioButtonUnicode)
        Me.groupBoxMessageText.Controls.Add(Me.TextBoxMessageText)
        Me.groupBoxMessageText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBoxMessageText.ForeColor = System.Drawing.Color.MidnightBlue
        Me.groupBoxMessageText.Location = New System.Drawing.Point(7, 72)
        Me.groupBoxMessageText.Name = "groupBoxMessageText"
        Me.groupBoxMessageText.Size = New System.Drawing.Size(301, 145)
        Me.groupBoxMessageText.TabIndex = 35
        Me.groupBoxMessageText.TabStop = False
        Me.groupBoxMessageText.Text = "Message Text"
        '
        'labelCounter
        '
        Me.labelCounter.Location = New System.Drawing.Point(223, 119)
        Me.labelCounter.Name = "labelCounter"
        Me.labelCounter.Size = New System.Drawing.Size(58, 15)
        Me.labelCounter.TabIndex = 21
        Me.labelCounter.Text = "0/160"
        '
        'RadioButtonLatin
        '
        Me.RadioButtonLatin.AutoSize = True
        Me.RadioButtonLatin.Checked = True
        Me.RadioButtonLatin.Location = New System.Drawing.Point(15, 117)
        Me.RadioButtonLatin.Name = "RadioButtonLatin"
        Me.RadioButtonLatin.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonLatin.TabIndex = 20
        Me.RadioButtonLatin.TabStop = True
        Me.RadioButtonLatin.Text = "Latin"
        Me.RadioButtonLatin.UseVisualStyleBackColor = True
        '
        'RadioButtonUnicode
        '
        Me.RadioButtonUnicode.AutoSize = True
        Me.RadioButtonUnicode.Location = New System.Drawing.Point(76, 117)
        Me.RadioButtonUnicode.Name = "RadioButtonUnicode"
        Me.RadioButtonUnicode.Size = New System.Drawing.Size(104, 17)
        Me.RadioButtonUnicode.TabIndex = 19
        Me.RadioButtonUnicode.Text = "Unicode (Arabic)"
        Me.RadioButtonUnicode.UseVisualStyleBackColor = True
        '
        'TextBoxMessageText
        '
        Me.TextBoxMessageText.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TextBoxMessageText.Location = New System.Drawing.Point(6, 18)
        Me.TextBoxMessageText.Multiline = True
        Me.TextBoxMessageText.Name = "TextBoxMessageText"
        Me.TextBoxMessageText.Size = New System.Drawing.Size(279, 92)
        Me.TextBoxMessageText.TabIndex = 18
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlConnection)
        Me.TabPage2.Controls.Add(Me.pnlVersion)
        Me.TabPage2.Controls.Add(Me.pictureBoxLoading)
        Me.TabPage2.Controls.Add(Me.lblNotification)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.ComboBoxCountry)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.ButtonGetSenderId)
        Me.TabPage2.Controls.Add(Me.labelForgetPassword)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.textBoxUserName)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.textBoxPassword)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(625, 350)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "My Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlConnection
        '
        Me.pnlConnection.Controls.Add(Me.Button1)
        Me.pnlConnection.Controls.Add(Me.Label15)
        Me.pnlConnection.Location = New System.Drawing.Point(362, 105)
        Me.pnlConnection.Name = "pnlConnection"
        Me.pnlConnection.Size = New System.Drawing.Size(223, 72)
        Me.pnlConnection.TabIndex = 55
        Me.pnlConnection.Visible = False
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Location = New System.Drawing.Point(62, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Retry"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(21, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(155, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "No Internet Connection !!!"
        '
        'pnlVersion
        '
        Me.pnlVersion.Controls.Add(Me.Label14)
        Me.pnlVersion.Controls.Add(Me.lblNewVersion)
        Me.pnlVersion.Controls.Add(Me.Label11)
        Me.pnlVersion.Location = New System.Drawing.Point(362, 214)
        Me.pnlVersion.Name = "pnlVersion"
        Me.pnlVersion.Size = New System.Drawing.Size(223, 65)
        Me.pnlVersion.TabIndex = 54
        Me.pnlVersion.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(10, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(151, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "You can download it from"
        '
        'lblNewVersion
        '
        Me.lblNewVersion.AutoSize = True
        Me.lblNewVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNewVersion.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNewVersion.Location = New System.Drawing.Point(161, 37)
        Me.lblNewVersion.Name = "lblNewVersion"
        Me.lblNewVersion.Size = New System.Drawing.Size(41, 13)
        Me.lblNewVersion.TabIndex = 55
        Me.lblNewVersion.Text = "HERE"
        Me.toolTipObejcts.SetToolTip(Me.lblNewVersion, "Click to dowload the latest version")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(10, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(186, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "A new version is now available."
        '
        'pictureBoxLoading
        '
        Me.pictureBoxLoading.Image = My.Resources.Resources.UPAnimation
        Me.pictureBoxLoading.Location = New System.Drawing.Point(257, 138)
        Me.pictureBoxLoading.Name = "pictureBoxLoading"
        Me.pictureBoxLoading.Size = New System.Drawing.Size(22, 16)
        Me.pictureBoxLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBoxLoading.TabIndex = 50
        Me.pictureBoxLoading.TabStop = False
        Me.pictureBoxLoading.Visible = False
        '
        'lblNotification
        '
        Me.lblNotification.AllowDrop = True
        Me.lblNotification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotification.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNotification.Location = New System.Drawing.Point(352, 17)
        Me.lblNotification.Name = "lblNotification"
        Me.lblNotification.Size = New System.Drawing.Size(233, 77)
        Me.lblNotification.TabIndex = 48
        Me.lblNotification.Text = "Please enter your jalnerel account credentials to be able to send messages."
        Me.lblNotification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNotification.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(16, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Current Country"
        '
        'ComboBoxCountry
        '
        Me.ComboBoxCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCountry.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ComboBoxCountry.FormattingEnabled = True
        Me.ComboBoxCountry.Location = New System.Drawing.Point(120, 86)
        Me.ComboBoxCountry.Name = "ComboBoxCountry"
        Me.ComboBoxCountry.Size = New System.Drawing.Size(159, 21)
        Me.ComboBoxCountry.TabIndex = 47
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(27, 246)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox2.TabIndex = 46
        Me.CheckBox2.Text = "Remember Me"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'ButtonGetSenderId
        '
        Me.ButtonGetSenderId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetSenderId.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ButtonGetSenderId.Location = New System.Drawing.Point(53, 134)
        Me.ButtonGetSenderId.Name = "ButtonGetSenderId"
        Me.ButtonGetSenderId.Size = New System.Drawing.Size(147, 20)
        Me.ButtonGetSenderId.TabIndex = 45
        Me.ButtonGetSenderId.Text = "Test && Save My Account"
        Me.ButtonGetSenderId.UseVisualStyleBackColor = True
        '
        'labelForgetPassword
        '
        Me.labelForgetPassword.AutoSize = True
        Me.labelForgetPassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labelForgetPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelForgetPassword.ForeColor = System.Drawing.Color.MidnightBlue
        Me.labelForgetPassword.Location = New System.Drawing.Point(24, 186)
        Me.labelForgetPassword.Name = "labelForgetPassword"
        Me.labelForgetPassword.Size = New System.Drawing.Size(92, 13)
        Me.labelForgetPassword.TabIndex = 44
        Me.labelForgetPassword.Text = "Forgot Password?"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(190, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "New User?"
        Me.toolTipObejcts.SetToolTip(Me.Label7, "Register a new account at www.jalnerel.com")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "User Name"
        '
        'textBoxUserName
        '
        Me.textBoxUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxUserName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.textBoxUserName.Location = New System.Drawing.Point(120, 23)
        Me.textBoxUserName.Name = "textBoxUserName"
        Me.textBoxUserName.Size = New System.Drawing.Size(160, 20)
        Me.textBoxUserName.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Password"
        '
        'textBoxPassword
        '
        Me.textBoxPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxPassword.ForeColor = System.Drawing.Color.MidnightBlue
        Me.textBoxPassword.Location = New System.Drawing.Point(120, 46)
        Me.textBoxPassword.Name = "textBoxPassword"
        Me.textBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textBoxPassword.Size = New System.Drawing.Size(160, 20)
        Me.textBoxPassword.TabIndex = 19
        '
        'TabPageHelp
        '
        Me.TabPageHelp.Controls.Add(Me.RichTextBox1)
        Me.TabPageHelp.Location = New System.Drawing.Point(4, 22)
        Me.TabPageHelp.Name = "TabPageHelp"
        Me.TabPageHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageHelp.Size = New System.Drawing.Size(625, 350)
        Me.TabPageHelp.TabIndex = 1
        Me.TabPageHelp.Text = "Help"
        Me.TabPageHelp.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(619, 335)
        Me.RichTextBox1.TabIndex = 32
        Me.RichTextBox1.Text = ""
        '
        'BGWSendMessage
        '
        Me.BGWSendMessage.WorkerSupportsCancellation = True
        '
        'ArrayOfStringBindingSource
        '
        Me.ArrayOfStringBindingSource.DataSource = GetType(Global.ObdeRen.SMSSend.ArrayOfString)
        '
        'mrsendmessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 379)
        Me.Controls.Add(Me.TabControlHelp)
        Me.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "mrsendmessage"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send SMS"
        Me.TabControlHelp.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBalance.ResumeLayout(False)
        Me.panelBalance.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.groupBoxMessageText.ResumeLayout(False)
        Me.groupBoxMessageText.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlConnection.ResumeLayout(False)
        Me.pnlConnection.PerformLayout()
        Me.pnlVersion.ResumeLayout(False)
        Me.pnlVersion.PerformLayout()
        CType(Me.pictureBoxLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageHelp.ResumeLayout(False)
        CType(Me.ArrayOfStringBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControlHelp As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents panelBalance As System.Windows.Forms.Panel
    Friend WithEvents labelBalance As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents buttonSendMessage As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbminute As System.Windows.Forms.ComboBox
    Friend WithEvents cbhour As System.Windows.Forms.ComboBox
    Friend WithEvents dtptosend As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBoxGMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSenderId As System.Windows.Forms.ComboBox
    Friend WithEvents groupBoxMessageText As System.Windows.Forms.GroupBox
    Friend WithEvents labelCounter As System.Windows.Forms.Label
    Friend WithEvents RadioButtonLatin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonUnicode As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxMessageText As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents textBoxUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents textBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents TabPageHelp As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGWSendMessage As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwGetBalance As System.ComponentModel.BackgroundWorker
    Friend WithEvents toolTipObejcts As System.Windows.Forms.ToolTip
    Friend WithEvents labelForgetPassword As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DGContacts As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGetSenderId As System.Windows.Forms.Button
    Friend WithEvents ComboBoxCountry As System.Windows.Forms.ComboBox
    Friend WithEvents ArrayOfStringBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNotification As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLoading As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlConnection As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlVersion As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CFullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
