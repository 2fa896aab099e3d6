' Sends SMS text through a SOAP web service to mobile numbers taken from the contacts selected in
' Outlook. On load the form fills a grid from the active explorer's selection and restores the
' saved login and settings from an XML file in the local application data folder. It then logs in
' to fetch the balance and the sender IDs. A send cleans each grid number with getNumber, logs in
' again and posts the text in batches of maxRec recipients, with an optional scheduled time
' shifted by the selected GMT offset. BeforeAfterGetSenderId locks the controls while a call runs,
' and every completion path unlocks them again, some through Invoke.
Imports Microsoft.Office.Interop.Outlook
Imports System.Xml
Public NotInheritable Class mrsendmessage
    ''' <summary>
    ''' Filled by testAccount from the service's getSenderID reply, then copied into the sender
    ''' combo by FillSenderId.
    ''' </summary>
    Private SenderId() As String
    ''' <summary>
    ''' Declared without a type, so it is Object and each member call on it is late-bound and
    ''' resolved at run time. The Load handler creates it before any other method uses it.
    ''' </summary>
    Dim wssendsms
    ''' <summary>
    ''' Holds the last ClientLogIn result. A value shorter than four characters is treated as an
    ''' error code and converted to Integer for the message lookup; any longer value is passed as
    ''' the session id to the later service calls.
    ''' </summary>
    Public Shared LogId As String = String.Empty
    Public Shared username As String = String.Empty
    Public Shared password As String = String.Empty
    ''' <summary>
    ''' Default sender ID. LoadsavedData overwrites it with the saved value when the settings file
    ''' exists.
    ''' </summary>
    Public Shared senderidd As String = "jalnerel.com"
    Public Shared number As String = String.Empty
    ''' <summary>
    ''' Filled from the saved gmt element by implicit String-to-Double conversion.
    ''' </summary>
    Public Shared gmt As Double = 0
    Public Shared auto As Boolean = False
    Public Shared autoindex As String = 0
    Public Shared country As Boolean = False
    ''' <summary>
    ''' A String that LoadsavedData fills from the file and assigns to ComboBoxCountry.SelectedIndex
    ''' through an implicit conversion.
    ''' </summary>
    Public Shared countryindex As String = 0
    Public Shared gmtText As String = "GMT (+2.00)-Lebanon,Egypt"
    Public STimeZone As TimeZone
    Public ReceiverNumbers() As String
    ''' <summary>
    ''' Binds the country and GMT lists, then reads the settings back in the same element order
    ''' testAccount writes them: Username, password, senderidd, gmt, gmtindex, country,
    ''' countryindex. With a file it ends with testAccount(1), which refreshes the balance and the
    ''' sender IDs without rewriting the file. Without a file it shows the settings tab and the
    ''' notification label instead.
    ''' </summary>
    Private Sub LoadsavedData()
        Dim selId As Integer = 14

        Dim settings As New XmlReaderSettings
        settings.IgnoreComments = True
        settings.IgnoreWhitespace = True
        Dim localZone As TimeZone = TimeZone.CurrentTimeZone
        selId = localZone.GetUtcOffset(Now).TotalHours
        selId = 12 + selId
        ' Binds only while no source is set, so a repeated call keeps the existing lists and
        ' selections.
        If ComboBoxCountry.DataSource = Nothing Then
            ComboBoxCountry.DisplayMember = "Text"
            ComboBoxCountry.ValueMember = "Value"
            ComboBoxCountry.DataSource = GmtCoutry.loadcountries()

        End If
        If ComboBoxGMT.DataSource = Nothing Then
            ComboBoxGMT.DisplayMember = "Text"
            ComboBoxGMT.ValueMember = "Value"
            ComboBoxGMT.DataSource = GmtCoutry.loadcmb()
        End If

        If IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml") Then
            Using reader As XmlReader = XmlReader.Create(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml", settings)
                With reader
                    ' ReadStartElement checks the names of the two wrapper elements. Each
                    ' ReadElementString after it takes the next element's text by position,
                    ' whatever its name, so the reads must stay in step with the writer in
                    ' testAccount.
                    .ReadStartElement("Data")
                    .ReadStartElement("user")
                    username = .ReadElementString
                    ' UnprotectPassword returns the stored text unchanged when it cannot decrypt
                    ' it, so a file holding a plain password still loads.
                    password = UnprotectPassword(.ReadElementString)
                    senderidd = .ReadElementString
                    ' The implicit conversions on this line and the next throw on non-numeric
                    ' text, and nothing in this method catches that.
                    gmt = .ReadElementString
                    selId = .ReadElementString
                    country = .ReadElementString
                    countryindex = .ReadElementString
                End With

            End Using
            textBoxUserName.Text = username
            textBoxPassword.Text = password

            ' Restores the saved gmtindex and countryindex. Each index must lie within its bound
            ' list, or setting SelectedIndex throws ArgumentOutOfRangeException.
            ComboBoxGMT.SelectedIndex = selId
            ComboBoxCountry.SelectedIndex = countryindex
            ' Shows the saved sender ID before the service replies. FillSenderId later replaces
            ' the items by binding the service's list as DataSource.
            ComboBoxSenderId.Items.Insert(0, senderidd)
            ComboBoxSenderId.SelectedIndex = 0
            ' Code 1 makes testAccount refresh the balance and sender IDs but skip the block that
            ' saves the settings file.
            testAccount(1)
        Else
            TabControlHelp.SelectTab(1)
            lblNotification.BringToFront()
            lblNotification.Visible = True
            ComboBoxSenderId.Items.Insert(0, ".SMS.")
            ComboBoxSenderId.SelectedIndex = 0

        End If

    End Sub


    ''' <summary>
    ''' Encrypts with Windows DPAPI in CurrentUser scope with no extra entropy, so only the same
    ''' Windows user can decrypt it. Base64 turns the cipher bytes into text that fits in an XML
    ''' element.
    ''' </summary>
    Private Shared Function ProtectPassword(ByVal plain As String) As String
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(plain)
        Return Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(data, Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reverses ProtectPassword. Both a Base64 FormatException and a CryptographicException derive
    ''' from SystemException, so either makes the input come back as is. For example, a stored "abc"
    ''' is not valid Base64 (three characters) and returns "abc".
    ''' </summary>
    Private Shared Function UnprotectPassword(ByVal stored As String) As String
        Try
            Dim data As Byte() = System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(stored), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)
            Return System.Text.Encoding.UTF8.GetString(data)
        Catch ex As SystemException
            Return stored
        End Try
    End Function

    Private thisAddInInstance As ThisAddIn

    Private _ContactItems As Microsoft.Office.Interop.Outlook.Items
    ''' <summary>
    ''' Reads the active explorer's selection once, the first time it is read while an add-in
    ''' instance is set. Until then it returns Nothing, and after that it keeps the cached value
    ''' even if the selection changes.
    ''' </summary>
    Public ReadOnly Property ContactItems() As Items
        Get
            If _ContactItems Is Nothing AndAlso thisAddInInstance IsNot Nothing Then
                _ContactItems = thisAddInInstance.Application.ActiveExplorer.Selection
            End If
            Return _ContactItems
        End Get
    End Property


    ''' <summary>
    ''' The service client must exist before LoadsavedData, because LoadsavedData can call
    ''' testAccount, which uses it. GetSelectedItems fills the recipient grid first.
    ''' </summary>
    Private Sub mrsendmessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        wssendsms = New SMSSend.ServiceSoapClient
        GetSelectedItems()
        LoadsavedData()

        STimeZone = TimeZone.CurrentTimeZone
        ' Overrides the gmtindex that LoadsavedData restored, so the combo starts at the machine's
        ' current offset, such as "2" for UTC+2, when a list value matches that text.
        ComboBoxGMT.SelectedValue = STimeZone.GetUtcOffset(Now).TotalHours.ToString
        ' Selects by index equal to the clock value. This lines up only with minute and hour lists
        ' that start at 0 and step by one.
        cbminute.SelectedIndex = DateTime.Now.Minute
        cbhour.SelectedIndex = DateTime.Now.Hour
        ' Scheduling starts off and its date and time group is hidden. CheckBox1_CheckedChanged
        ' shows the group again.
        CheckBox1.Checked = False 'schedule checkbox
        GroupBox3.Visible = False
        dtptosend.Value = Date.Now

        fillHelp()

    End Sub
    ''' <summary>
    ''' Loads fixed RTF help text. The key handlers further down make the box ignore typing, and
    ''' LinkClicked opens its hyperlinks.
    ''' </summary>
    Private Sub fillHelp()

        Me.RichTextBox1.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\froman\fprq2\fcharset0 Cambria;}{\f1\fswiss\fprq2\fcharset0 Calibri;}{\f2\fswiss\fcharset0 Arial;}}{\colortbl ;\red15\green36\blue62;\red90\green90\blue90;\red23\green54\blue93;\red0\green0\blue255;}{\stylesheet{\s0 Normal;}{\s1 heading 1;}{\s2 heading 2;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\s1\sb400\sa60\qc\cf1\expndtw20\scaps\f0\fs32 Jalnerel SMS Outlook Add-In   Help\par\pard\sa160\sl288\slmult1\cf2\expndtw0\scaps0\f1\fs20 \par Jalnerel SMS Outlook Add-In enables you to send easily messages from your address book to any mobile in the world. You just need to be connected to the internet.\par\pard\s2\sb120\sa60\cf3\expndtw20\scaps\f0\fs28 My Settings\par\pard\cf2\expndtw0\scaps0\f1\fs20 Enter your jalnerel.com username and password. Not yet registered, click {\field{\*\fldinst{HYPERLINK http://www.jalnerel.com/mrRegister.aspx }}{\fldrslt{\cf4\ul here}}}\cf2\ulnone\f1\fs20  to register.\par Select the current country where you live so that saved numbers could be read as international format.\par\pard\s2\sb120\sa60\cf3\expndtw20\scaps\f0\fs28 Message text\par\pard\sa160\sl288\slmult1\cf2\expndtw0\scaps0\f1\fs20 You can send Latin or Unicode messages. Latin message is of 160 characters while Unicode is for 70 characters.\par\pard\s2\sb120\sa60\cf3\expndtw20\scaps\f0\fs28 Receivers\par\pard\sa160\sl288\slmult1\cf2\expndtw0\scaps0\f1\fs20 Selected contacts in the address book will be added to the receivers list. You can Add, Edit adDelete numbers from the list.\parNumbers should be in international format else they will be considered as local numbers in the selected current country in My Settings section. Empty cells or containing invalid numbers will be discarded. Only valid and distinct numbers will receive the message.\par\pard\s2\sb120\sa60\cf3\expndtw20\scaps\f0\fs28 Send Message\par\pard\sa160\sl288\slmult1\cf2\expndtw0\scaps0\f1\fs20 Send Now button will send message to selected recipients immediately.\par If Schedule message is checked, messages will be stored on Jalnerel.com servers to be delivered on the selected date.\par\pard\s2\sb120\sa60\cf3\expndtw20\scaps\f0\fs28 Delivery Report\par\pard\sa160\sl288\slmult1\cf2\expndtw0\scaps0\f1\fs20 You can check the delivery report of all messages sent via your online account at {\field{\*\fldinst{HYPERLINK http://www.jalnerel.com }}{\fldrslt{\cf4\ul www.jalnerel.com}}}\cf2\ulnone\f1\fs20 . \par  \'a9 Jalnerel.com . Revision: 1.0.1.6\par}"

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Declared without As, so it is Object and the calls on it below are late-bound.
    ''' GetSelectedItems fills it and copies it into the grid.
    ''' </summary>
    Public list = New List(Of ContactItem)
    ''' <summary>
    ''' buttonSendMessage_Click clears and rebuilds it from the grid before each send.
    ''' </summary>
    Public lstNumbers As New List(Of String)
    ''' <summary>
    ''' Number of recipients per sendSMScs call.
    ''' </summary>
    Public maxRec As Integer = 25
    Private hour As Integer = 0
    Private minute As Integer = 0
    Private SelectedSenderId As String = String.Empty
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0. The same holds for SelectedGmt below.
    ''' </summary>
    Private userBalance As Decimal = Nothing
    Private messageLenghtText As String = String.Empty
    Private SelectedGmt As Decimal = Nothing
    Public isConnected As Boolean = False
    ''' <summary>
    ''' Copies the schedule, sender and GMT choices into fields and locks the controls. It then logs
    ''' in and sends lstNumbers in batches. It runs on the thread that calls it, which is the UI
    ''' thread when buttonSendMessage_Click calls it. The Finally block unlocks the controls on
    ''' every path.
    ''' </summary>
    Public Sub SendSms()
        'uses gmt, date,time,destinateNumber,
        hour = cbhour.SelectedItem
        minute = cbminute.SelectedItem
        SelectedSenderId = ComboBoxSenderId.Text
        BeforeAfterGetSenderId(False)
        SelectedGmt = ComboBoxGMT.SelectedValue
        Dim totalSent As Integer
        Dim reclist As String
        Dim reclistCount As Integer
        Dim StrategyDateTime As DateTime
        Dim locstrategydatetime As String
        Try
            If textBoxUserName.Text = String.Empty Or textBoxPassword.Text = String.Empty Then
                System.Windows.Forms.MessageBox.Show("User Name and Password are required", "Jalnerel.com - SMS Service")
                BGWSendMessage.CancelAsync()
                ' Exit Sub inside the Try still runs the Finally block, so the controls are
                ' unlocked again.
                Exit Sub
            End If
            ' Only the first element of the login reply is kept.
            LogId = wssendsms.ClientLogIn(textBoxUserName.Text, textBoxPassword.Text)(0)
            If LogId.Length < 4 Then
                System.Windows.Forms.MessageBox.Show(Messages.getMessageStringOnlogIn(CType(LogId, Integer)), "Jalnerel.com - SMS Service")
                LogId = String.Empty
            Else
                totalSent = lstNumbers.Count
                ' Each batch string starts with "0", and each number is appended after a "~". Two
                ' numbers A and B give "0~A~B".
                reclist = "0"
                If CheckBox1.Checked = True Then
                    ' Builds the date from the picker with the chosen hour and minute, and zero
                    ' seconds.
                    StrategyDateTime = New DateTime(dtptosend.Value.Year, dtptosend.Value.Month, dtptosend.Value.Day, hour, minute, 0)
                    ' Subtracts the selected offset in hours. With GMT +2, a chosen local time of
                    ' 14:30 is sent as 12:30.
                    StrategyDateTime = DateAdd(DateInterval.Hour, -SelectedGmt, StrategyDateTime)
                    ' Joins the parts into a 12-digit, zero-padded string: a four-digit year, then
                    ' two digits each for month, day, hour and minute. An hour of 9 and a minute
                    ' of 5 end the string in "0905".
                    Dim temp() As String = {StrategyDateTime.Year.ToString("0000"), StrategyDateTime.Month.ToString("00"), StrategyDateTime.Day.ToString("00"), StrategyDateTime.Hour.ToString("00"), StrategyDateTime.Minute.ToString("00")}
                    locstrategydatetime = String.Concat(temp)
                Else
                    ' "0" stands for sending at once instead of at a scheduled time.
                    locstrategydatetime = "0"
                End If

                reclistCount = 0

                ' Every maxRec-th number closes a batch. With 60 numbers, batches are sent at i =
                ' 24 and i = 49, and the last 10 go in the closing call below.
                For i As Integer = 0 To totalSent - 1
                    reclistCount = reclistCount + 1

                    If reclistCount = maxRec Then
                        reclistCount = 0
                        reclist += "~" + lstNumbers(i).ToString()

                        ' The encoding argument is 6 when Latin is not checked and 1 when it is.
                        ' The final argument is 0 for these mid-run batches and 1 for the closing
                        ' call. Replies to mid-run batches are ignored.
                        wssendsms.sendSMScs(LogId, TextBoxMessageText.Text, reclist, IIf(Not RadioButtonLatin.Checked, 6, 1), SelectedSenderId, locstrategydatetime, 1, 0)
                        reclist = "0"
                    Else
                        reclist += "~" + lstNumbers(i).ToString()

                    End If
                Next

                ' This closing call always runs. When the count is an exact multiple of maxRec,
                ' reclist here is just "0". Its answer is the one shown.
                ReturnMessageDescription(wssendsms.sendSMScs(LogId, TextBoxMessageText.Text, reclist, IIf(Not RadioButtonLatin.Checked, 6, 1), SelectedSenderId, locstrategydatetime, 1, 1))

            End If

        Catch ex As SystemException
            MsgBox(ex.Message)
        Finally
            Dim del As New Del(AddressOf enabledform)
            Invoke(del)
        End Try


    End Sub

    ''' <summary>
    ''' Runs testAccount with code 0 on the UI thread, which also saves the settings file after a
    ''' successful login.
    ''' </summary>
    Private Sub ButtonGetSenderId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetSenderId.Click

        If textBoxUserName.Text = String.Empty Or textBoxPassword.Text = String.Empty Then
            Me.TabControlHelp.SelectTab(1)
            System.Windows.Forms.MessageBox.Show("User Name and password are required !!", "Jalnerel.com - SMS Service")
            Exit Sub
        End If
        BeforeAfterGetSenderId(False)
        testAccount(0)
    End Sub
    Public currentVersion As String = "1.0"
    ''' <summary>
    ''' Starts equal to currentVersion, so the new-version panel stays hidden until the service
    ''' answers.
    ''' </summary>
    Public newVersion As String = currentVersion
    ''' <summary>
    ''' Asks the service for its version and logs in. Any SystemException from either call shows the
    ''' connection panel and clears isConnected. A login error code still counts as connected here,
    ''' and testAccount checks it afterwards.
    ''' </summary>
    Private Sub testConnection()
        Try
            newVersion = wssendsms.gov
            LogId = wssendsms.ClientLogIn(textBoxUserName.Text, textBoxPassword.Text)(0)
            ' Any reply other than exactly "1.0" shows the version panel, whether it is higher or
            ' lower.
            If newVersion <> currentVersion Then
                pnlVersion.Visible = True
                Me.TabControlHelp.SelectTab(1)
            End If
            pnlConnection.Visible = False
            isConnected = True
        Catch ex As SystemException
            pnlConnection.Visible = True
            Me.TabControlHelp.SelectTab(1)
            isConnected = False
        End Try
    End Sub

    ''' <summary>
    ''' Follows a fixed order: check the inputs, test the connection, check the LogId, fetch the
    ''' balance and sender IDs, bind them, and save the settings when code is 0. Each failure path
    ''' exits early and unlocks the controls through Invoke with True.
    ''' </summary>
    Private Sub testAccount(ByVal code As Integer)
        If textBoxUserName.Text = String.Empty Or textBoxPassword.Text = String.Empty Then
            System.Windows.Forms.MessageBox.Show("User Name and password are required !!", "Jalnerel.com - SMS Service")
            Dim del As New DelStatus(AddressOf BeforeAfterGetSenderId)
            Me.Invoke(del, True)
            Exit Sub
        End If
        testConnection()
        If isConnected = False Then
            Dim del As New DelStatus(AddressOf BeforeAfterGetSenderId)
            Me.Invoke(del, True)
            Exit Sub
        End If
        If LogId.Length < 4 Then
            System.Windows.Forms.MessageBox.Show(Messages.getMessageStringOnlogIn(CType(LogId, Integer)), "Jalnerel.com - SMS Service")
            Me.TabControlHelp.SelectTab(1)
            LogId = String.Empty
            Dim del As New DelStatus(AddressOf BeforeAfterGetSenderId)
            Me.Invoke(del, True)
            Exit Sub
        End If
        Try
            userBalance = wssendsms.getBalance(LogId)
            ' The sender list reply is turned into an array and cast to String() for FillSenderId.
            SenderId = CType(wssendsms.getSenderID(LogId).ToArray(), String())

            ' FillSenderId runs before the save below, so ComboBoxSenderId.SelectedItem there
            ' reflects the newly bound list.
            Dim del As New Del(AddressOf FillSenderId)
            Invoke(del)
            'gmt stuff
            If code = 0 Then

                ' Writes the seven elements inside Data/user in the order LoadsavedData reads them
                ' back.
                If Not IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml") Then
                    Dim settsave As XmlWriterSettings = New XmlWriterSettings
                    settsave.Indent = True
                    Dim sw As XmlWriter = XmlWriter.Create(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml", settsave)
                    With sw
                        .WriteStartDocument()

                        .WriteStartElement("Data")

                        .WriteStartElement("user")
                        .WriteStartElement("Username")
                        .WriteString(textBoxUserName.Text)
                        .WriteEndElement()

                        .WriteStartElement("password")
                        .WriteString(ProtectPassword(textBoxPassword.Text))
                        .WriteEndElement()
                        .WriteStartElement("senderidd")


                        ' An empty selection writes a fixed default name in a new file, while the
                        ' update branch below writes ".SMS." in that case.
                        If ComboBoxSenderId.SelectedItem = String.Empty Then
                            .WriteString("Jalnerel.com")
                        Else
                            .WriteString(ComboBoxSenderId.SelectedItem)
                        End If

                        .WriteEndElement()
                        .WriteStartElement("gmt")
                        .WriteString(ComboBoxGMT.SelectedValue)
                        .WriteEndElement()
                        .WriteStartElement("gmtindex")
                        ' SelectedIndex and SelectedValue are converted to text implicitly here.
                        .WriteString(ComboBoxGMT.SelectedIndex)
                        .WriteEndElement()
                        .WriteStartElement("country")
                        .WriteString(ComboBoxCountry.SelectedValue)
                        .WriteEndElement()
                        .WriteStartElement("countryindex")
                        .WriteString(ComboBoxCountry.SelectedIndex)
                        .WriteEndElement()
                        ' Closes "user". WriteEndDocument then closes "Data", and Close flushes
                        ' the file to disk.
                        .WriteEndElement()


                        .WriteEndDocument()
                        .Close()


                    End With
                Else


                    ' Updates the existing file by child position 0 to 6 without checking element
                    ' names, so it relies on the same order as the writer. If "/Data/user" is
                    ' missing, the file is saved back unchanged.
                    Dim doc As New XmlDocument
                    doc.Load(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml")
                    Dim listNode As XmlNode = doc.SelectSingleNode("/Data/user")
                    If (Not (listNode Is Nothing)) Then
                        listNode.ChildNodes(0).InnerText = textBoxUserName.Text
                        listNode.ChildNodes(1).InnerText = ProtectPassword(textBoxPassword.Text)
                        If ComboBoxSenderId.SelectedItem = String.Empty Then
                            listNode.ChildNodes(2).InnerText = ".SMS."
                        Else
                            listNode.ChildNodes(2).InnerText = ComboBoxSenderId.SelectedItem
                        End If

                        listNode.ChildNodes(3).InnerText = ComboBoxGMT.SelectedValue

                        listNode.ChildNodes(4).InnerText = ComboBoxGMT.SelectedIndex
                        listNode.ChildNodes(5).InnerText = ComboBoxCountry.SelectedValue

                        listNode.ChildNodes(6).InnerText = ComboBoxCountry.SelectedIndex
                    End If
                    doc.Save(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\mocloginData.xml")
                End If
                lblNotification.Visible = False

            End If

        Catch ex As SystemException
            ' Covers failures in the balance, sender and save steps. Connected is cleared, the
            ' message is shown and the controls are unlocked.
            isConnected = False
            MsgBox(ex.Message)
            Dim del As New DelStatus(AddressOf BeforeAfterGetSenderId)
            Me.Invoke(del, True)
        End Try

    End Sub

    ''' <summary>
    ''' Must run on the form's thread, because it changes controls, so the callers reach it through
    ''' Invoke. It shows userBalance, binds a copy of SenderId and unlocks the controls.
    ''' </summary>
    Public Sub FillSenderId()

        Dim senderIdList As New List(Of String)

        labelBalance.Text = userBalance.ToString

        For i As Integer = 0 To (SenderId.Count - 1)
            senderIdList.Add(SenderId(i))
        Next
        ComboBoxSenderId.DataSource = senderIdList
        BeforeAfterGetSenderId(True)

    End Sub

    ''' <summary>
    ''' Del carries parameterless UI callbacks, and DelStatus carries BeforeAfterGetSenderId's flag,
    ''' both for Invoke.
    ''' </summary>
    Public Delegate Sub Del()
    Public Delegate Sub DelParam(ByVal param As String)
    Public Delegate Sub DelStatus(ByVal val As Boolean)

    ''' <summary>
    ''' True enables the sender, balance, message and send controls and hides the loading picture.
    ''' False disables them and shows it.
    ''' </summary>
    Private Sub BeforeAfterGetSenderId(ByVal status As Boolean)
        ButtonGetSenderId.Enabled = status
        ComboBoxSenderId.Enabled = status
        panelBalance.Enabled = status
        groupBoxMessageText.Enabled = status
        buttonSendMessage.Enabled = status
        CheckBox1.Enabled = status
        pictureBoxLoading.Visible = Not status
    End Sub

    Private Sub RadioButtonUnicode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUnicode.CheckedChanged

        ' Right-aligns only when Unicode is checked and the text is already over 69 characters.
        If RadioButtonUnicode.Checked And TextBoxMessageText.Text.Length > 69 Then
            TextBoxMessageText.TextAlign = HorizontalAlignment.Right
        End If

    End Sub

    ''' <summary>
    ''' Caps typing at 160 characters for Latin and 70 for Unicode. Once the length is above 159 or
    ''' 69, every key except Backspace is marked handled.
    ''' </summary>
    Private Sub TextBoxMessageText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxMessageText.KeyPress
        If Asc(e.KeyChar) = Keys.Back Then      'check if it's the backspace key (unicode value is 8)  
            Exit Sub
        End If
        ' Character 22 is Ctrl+V. It is blocked when the current text plus the clipboard text
        ' would exceed the limit. In Latin mode, 150 characters plus a 10-character paste gives
        ' 160, which is over 159, so the key is marked handled.
        If Clipboard.ContainsText And Asc(e.KeyChar) = 22 Then
            If RadioButtonLatin.Checked And (TextBoxMessageText.Text.Length + Clipboard.GetText.Length) > 159 Then
                e.Handled = True

            ElseIf Not RadioButtonLatin.Checked And (TextBoxMessageText.Text.Length + Clipboard.GetText.Length) > 69 Then
                e.Handled = True
            End If
        End If
        If RadioButtonLatin.Checked Then
            If TextBoxMessageText.Text.Length > 159 Then
                e.Handled = True
            End If
        Else
            If TextBoxMessageText.Text.Length > 69 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the same login and batching as SendSms on a worker thread. It takes the hour, minute,
    ''' sender and GMT from the fields SendSms last stored, not from the combos, and it does not
    ''' show the closing call's result.
    ''' </summary>
    Private Sub BGWSendMessage_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWSendMessage.DoWork
        Dim totalSent As Integer
        Dim reclist As String
        Dim reclistCount As Integer
        Dim StrategyDateTime As DateTime
        Dim locstrategydatetime As String
        Try
            If textBoxUserName.Text = String.Empty Or textBoxPassword.Text = String.Empty Then
                System.Windows.Forms.MessageBox.Show("User Name and Password are required", "Jalnerel.com - SMS Service")
                BGWSendMessage.CancelAsync()
                Exit Sub
            End If
            LogId = wssendsms.ClientLogIn(textBoxUserName.Text, textBoxPassword.Text)(0)
            If LogId.Length < 4 Then
                System.Windows.Forms.MessageBox.Show(Messages.getMessageStringOnlogIn(CType(LogId, Integer)), "Jalnerel.com - SMS Service")
                LogId = String.Empty
            Else
                totalSent = lstNumbers.Count
                reclist = "0"
                If CheckBox1.Checked = True Then
                    StrategyDateTime = New DateTime(dtptosend.Value.Year, dtptosend.Value.Month, dtptosend.Value.Day, hour, minute, 0)
                    StrategyDateTime = DateAdd(DateInterval.Hour, -SelectedGmt, StrategyDateTime)
                    Dim temp() As String = {StrategyDateTime.Year.ToString("0000"), StrategyDateTime.Month.ToString("00"), StrategyDateTime.Day.ToString("00"), StrategyDateTime.Hour.ToString("00"), StrategyDateTime.Minute.ToString("00")}
                    locstrategydatetime = String.Concat(temp)
                Else
                    locstrategydatetime = "0"
                End If

                reclistCount = 0

                For i As Integer = 0 To totalSent - 1
                    reclistCount = reclistCount + 1

                    If reclistCount = maxRec Then
                        reclistCount = 0
                        reclist += "~" + lstNumbers(i).ToString()

                        wssendsms.sendSMScs(LogId, TextBoxMessageText.Text, reclist, IIf(Not RadioButtonLatin.Checked, 6, 1), SelectedSenderId, locstrategydatetime, 1, 0)
                        reclist = "0"
                    Else
                        reclist += "~" + lstNumbers(i).ToString()

                    End If
                Next

                wssendsms.sendSMScs(LogId, TextBoxMessageText.Text, reclist, IIf(Not RadioButtonLatin.Checked, 6, 1), SelectedSenderId, locstrategydatetime, 1, 1)

            End If
            BeforeAfterGetSenderId(True)


        Catch ex As SystemException
            MsgBox(ex.Message)
        Finally
            ' The Finally block hands the unlock to the form's thread through Invoke.
            Dim del As New Del(AddressOf enabledform)
            Invoke(del)
        End Try


    End Sub
    ''' <summary>
    ''' Wraps BeforeAfterGetSenderId(True) so it fits the parameterless Del delegate.
    ''' </summary>
    Private Sub enabledform()
        BeforeAfterGetSenderId(True)
    End Sub
    ''' <summary>
    ''' Converts the service's reply to Integer to look up its text. It then locks the controls and
    ''' starts a balance refresh, and afterGetBalance unlocks them. RunWorkerAsync throws if
    ''' bwGetBalance is still busy, and inside SendSms that exception reaches its Catch.
    ''' </summary>
    Public Sub ReturnMessageDescription(ByVal ReturnValue As String)
        System.Windows.Forms.MessageBox.Show(Messages.GetMessageStringOnSendSms(CType(ReturnValue, Integer)), "Jalnerel.com - SMS Service")
        BeforeAfterGetSenderId(False)
        bwGetBalance.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Switches the send button's caption and shows or hides the schedule group. SendSms reads
    ''' CheckBox1 to decide whether to send a scheduled time.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        With GroupBox3
            If CheckBox1.Checked = True Then
                buttonSendMessage.Text = "Send on Selected Date"
                .Visible = True
            Else
                buttonSendMessage.Text = "Send Now"
                .Visible = False
            End If
        End With

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        ' Opens the address through the shell, which uses the default browser.
        System.Diagnostics.Process.Start("http://www.jalnerel.com")
    End Sub
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        System.Diagnostics.Process.Start("http://www.jalnerel.com/mrregister.aspx")

    End Sub
    'Send SMS -Click
    Private Sub buttonSendMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSendMessage.Click
        ' Rejects text that is empty or only whitespace before any number is read.
        If TextBoxMessageText.Text.Trim.Length = 0 Then
            System.Windows.Forms.MessageBox.Show("Please enter a text.", "Jalnerel.com - SMS Service")
            Exit Sub
        End If
        Dim tmp As String
        lstNumbers.Clear()
        ' Reads column 1, the mobile column that GetSelectedItems fills. Empty cells, including
        ' the grid's new-row cell, are skipped. getNumber results that are empty are dropped,
        ' while duplicate numbers are kept.
        For Each row As DataGridViewRow In DGContacts.Rows
            If row.Cells(1).Value <> Nothing Then
                tmp = getNumber(row.Cells(1).Value.ToString)
                If tmp <> String.Empty Then
                    lstNumbers.Add(tmp)
                End If
            End If

        Next

        If lstNumbers.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("No valid numbers are added !!!", "Jalnerel.com - SMS Service")
            Exit Sub
        End If

        ' Sends synchronously on the UI thread.
        SendSms()


    End Sub

    ''' <summary>
    ''' Clicking the balance panel or either label refreshes the balance. The controls stay locked
    ''' until afterGetBalance runs.
    ''' </summary>
    Private Sub buttonUpdateBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelBalance.Click, labelBalance.Click, Label8.Click
        If textBoxUserName.Text = String.Empty Or textBoxPassword.Text = String.Empty Then
            System.Windows.Forms.MessageBox.Show("UserName and Password are required", "Jalnerel.com - SMS Service")
            Exit Sub
        End If
        BeforeAfterGetSenderId(False)
        bwGetBalance.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Logs in with a local logid, so the shared LogId is not changed. If anything fails,
    ''' userBalance keeps its old value. It always ends by invoking afterGetBalance, so the controls
    ''' unlock even after an error.
    ''' </summary>
    Private Sub bwGetBalance_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGetBalance.DoWork
        Dim logid As String
        Try
            logid = wssendsms.ClientLogIn(textBoxUserName.Text, textBoxPassword.Text)(0)
            If logid.Length < 4 Then
                System.Windows.Forms.MessageBox.Show(Messages.getMessageStringOnlogIn(CType(logid, Integer)), "Jalnerel.com - SMS Service")
                logid = String.Empty
            Else
                userBalance = wssendsms.getBalance(logid)
            End If

        Catch ex As SystemException
            System.Windows.Forms.MessageBox.Show("Error when trying to get balance", "Jalnerel.com - SMS Service")
        End Try
        Dim del As New Del(AddressOf afterGetBalance)
        Invoke(del)

    End Sub
    Private Sub afterGetBalance()
        ' Assigns the Decimal through an implicit conversion to text.
        labelBalance.Text = userBalance
        BeforeAfterGetSenderId(True)
    End Sub

    Private Sub labelForgetPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelForgetPassword.Click
        System.Diagnostics.Process.Start("http://www.jalnerel.com/mrForgotYourPassword.aspx")
    End Sub

    ''' <summary>
    ''' Counts the text with the Latin or Unicode helper to match the selected mode. labelCounter
    ''' then shows the length, a slash and the helper's part count followed by "sms".
    ''' </summary>
    Private Sub TextBoxMessageText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMessageText.TextChanged
        Dim breaklen As Integer
        If RadioButtonLatin.Checked Then
            breaklen = MessageLenght.CalculateMessageLenght(TextBoxMessageText.Text)
        Else
            breaklen = MessageLenght.CalculateMessageLenghtUnicode(TextBoxMessageText.Text)
        End If

        ' Kept for the radio button handlers, which recount it for the mode they switch to.
        messageLenghtText = breaklen.ToString
        If RadioButtonLatin.Checked Then
            labelCounter.Text = breaklen.ToString + " / " + MessageLenght.CalculateMessageCountLatin(breaklen).ToString + " sms"
        Else
            labelCounter.Text = breaklen.ToString + " / " + MessageLenght.CalculateMessageCountUnicode(breaklen).ToString + " sms"
        End If

    End Sub

    ''' <summary>
    ''' Runs when Latin is checked and when it is unchecked. It recounts the text in the new mode
    ''' and sets the alignment: left for Latin, right otherwise.
    ''' </summary>
    Private Sub RadioButtonLatin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonLatin.CheckedChanged
        If RadioButtonLatin.Checked Then
            TextBoxMessageText.TextAlign = HorizontalAlignment.Left
            messageLenghtText = MessageLenght.CalculateMessageLenght(TextBoxMessageText.Text).ToString
            labelCounter.Text = messageLenghtText + " / " + MessageLenght.CalculateMessageCountLatin(MessageLenght.CalculateMessageLenght(TextBoxMessageText.Text)).ToString + " sms"
        Else
            TextBoxMessageText.TextAlign = HorizontalAlignment.Right
            messageLenghtText = MessageLenght.CalculateMessageLenghtUnicode(TextBoxMessageText.Text).ToString
            labelCounter.Text = messageLenghtText + " / " + MessageLenght.CalculateMessageCountUnicode(MessageLenght.CalculateMessageLenghtUnicode(TextBoxMessageText.Text)).ToString + " sms"

        End If
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Opens the clicked help hyperlink's text through the shell.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub RichTextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox1.KeyPress
        ' Swallowing key events here and in KeyDown stops typing from editing the help text.
        e.Handled = True
    End Sub

    Private Sub RichTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Reads the selection through a new Outlook ApplicationClass object, not the add-in's own
    ''' instance. Items are accessed late-bound. Only items whose MessageClass is exactly
    ''' "IPM.Contact" are added, so other item classes, such as distribution lists, are skipped. The
    ''' grid then gets one row per contact with its name and mobile number.
    ''' </summary>
    Private Sub GetSelectedItems()
        Dim theApplication As New Microsoft.Office.Interop.Outlook.ApplicationClass
        Dim theActiveExplorer As Microsoft.Office.Interop.Outlook.Explorer = theApplication.ActiveExplorer
        Dim theSelection As Microsoft.Office.Interop.Outlook.Selection = theActiveExplorer.Selection
        Dim selectedItem As Object
        ' Outlook collections are 1-based, so the loop runs from 1 to Count.
        For i As Integer = 1 To theSelection.Count
            selectedItem = theSelection.Item(i)
            If selectedItem.MessageClass = "IPM.Contact" Then
                ' if it is a card contact do something...  
                list.Add(New ContactItem(selectedItem.FullName, selectedItem.MobileTelephoneNumber, selectedItem.Email1Address, selectedItem.CompanyName, selectedItem.HomeTelephoneNumber))


            End If
        Next

        Dim dInfo As String()

        For i As Integer = 0 To list.count - 1
            dInfo = New String() {list.item(i).FullName, list.item(i).Mobile}
            DGContacts.Rows.Add(dInfo)
        Next i
        DGContacts.Refresh()

    End Sub


    ''' <summary>
    ''' Adds a contact to list when the item's class is exactly "IPM.Contact". Unlike
    ''' GetSelectedItems, it adds no grid row.
    ''' </summary>
    Public Sub DisplayInfo(ByVal oItem As Object)

        Dim myContactItem As Microsoft.Office.Interop.Outlook.ContactItem

        Select Case CStr(oItem.MessageClass)
            Case "IPM.Contact"   'Contact
                myContactItem = CType(oItem, Microsoft.Office.Interop.Outlook.ContactItem)

                list.Add(New ContactItem(myContactItem.FullName, myContactItem.MobileTelephoneNumber, myContactItem.Email1Address, myContactItem.CompanyName, myContactItem.HomeTelephoneNumber))

        End Select

    End Sub

    ''' <summary>
    ''' Removes leading zeros, keeps each character that Tools.TryParseToInt accepts, and puts the
    ''' selected country's calling code in front of short results. With a country length of 8 and
    ''' code "99", "0012345" becomes "12345", which is 5 characters or fewer than 8, so the result
    ''' is "9912345". A 12-digit number left after the zeros are removed is too long for the prefix
    ''' and stays as it is.
    ''' </summary>
    Private Function getNumber(ByVal originalNum As String) As String

        Dim cleanNumber As String = ""
        ' IndexOf returns 0 only while the first character is "0". It returns -1 on an empty
        ' string, so an all-zero input ends the loop as empty.
        While originalNum.IndexOf("0") = 0
            originalNum = originalNum.Substring(1)
        End While
        For i As Integer = 0 To originalNum.Length - 1
            If Tools.TryParseToInt(originalNum.Substring(i, 1)) Then
                cleanNumber = cleanNumber + originalNum.Substring(i, 1)
            End If
        Next

        ' Indexes listOfCountryPrefix with the country combo's SelectedIndex, so both lists are
        ' read at the same position.
        If cleanNumber.Length <= CDbl(GmtCoutry.listOfCountryPrefix(ComboBoxCountry.SelectedIndex).countryNumberLength) Then
            cleanNumber = GmtCoutry.listOfCountryPrefix(ComboBoxCountry.SelectedIndex).countryCallingCode + cleanNumber
        End If
        Return cleanNumber
    End Function


    Private Sub lblNewVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNewVersion.Click
        System.Diagnostics.Process.Start("http://www.jalnerel.com/download.aspx")
    End Sub

    ''' <summary>
    ''' Reruns only the connection and version check. This updates the panels and isConnected, but
    ''' leaves the controls locked or unlocked as they were.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        testConnection()

    End Sub

End Class
