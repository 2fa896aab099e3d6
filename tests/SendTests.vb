''' <summary>
''' Tests the send-message dialog end to end. Each test opens the dialog through Ready or
''' OpenDialog, sets its controls by name, and clicks Send through Send. Send gathers the message
''' boxes that the click raises and can wait for the balance label. The results are then checked in
''' three places: the box texts, the sendSMScs entries that Calls filters from GatewayLog, and the
''' lines written to Outbox.
''' </summary>
Public Class SendTests
    Inherits GatewayTest

    ''' <summary>
    ''' Opens the dialog over the selected rows, with the demo account saved.
    ''' </summary>
    Private Function Ready(ByVal ParamArray rows As Integer()) As mrsendmessage
        For Each row As Integer In rows
            ' The rows must be selected before OpenDialog, since the dialog is opened over the
            ' selected rows.
            Host.Explorer.List.Items(row).Selected = True
        Next
        Dim dialog As mrsendmessage = OpenDialog()
        SaveAccount(dialog, "demo", "demo123")
        ' Selecting the first tab here means every test begins on the same page, whatever the
        ' dialog showed last.
        Find(Of TabControl)(dialog, "TabControlHelp").SelectedIndex = 0
        Find(Of TextBox)(dialog, "TextBoxMessageText").Text = "Hello"
        Return dialog
    End Function

    ''' <summary>
    ''' Clicks Send and waits for the balance that the send leaves.
    ''' </summary>
    Private Function Send(ByVal dialog As mrsendmessage, Optional ByVal balance As String = Nothing) As List(Of String)
        Dim shown As List(Of String) = Answering(Sub() Click(Find(Of Button)(dialog, "buttonSendMessage")))
        ' Waiting is needed only when a balance is given. PumpUntil pumps messages for up to 20
        ' seconds and then fails with "timed out".
        If balance IsNot Nothing Then PumpUntil(Function() Find(Of Label)(dialog, "labelBalance").Text = balance)
        Return shown
    End Function

    Private Function Calls() As String()
        ' The log is read under its lock, and only the sendSMScs entries are returned, so any
        ' other gateway lines do not affect the counts.
        SyncLock GatewayLog
            Return GatewayLog.Where(Function(line) line.StartsWith("sendSMScs")).ToArray()
        End SyncLock
    End Function

    <Fact>
    Public Sub TypingCountsPartsAndStopsAtTheLimit()
        Dim dialog As mrsendmessage = OpenDialog()
        Dim box As TextBox = Find(Of TextBox)(dialog, "TextBoxMessageText")
        Dim counter As Label = Find(Of Label)(dialog, "labelCounter")
        Type(box, "a[b")
        ' The three characters count as 4, so the bracket counts as two.
        Assert.Equal("4 / 1 sms", counter.Text)
        Type(box, New String("x"c, 200))
        Assert.Equal(160, box.Text.Length)
        ' Of the 200 x's, only 157 are kept, which brings the box to 160 characters. Those weigh
        ' 161, one over a single part, so the counter shows 2 sms.
        Assert.Equal("161 / 2 sms", counter.Text)
        Type(box, ChrW(Keys.Back))
        Assert.Equal(159, box.Text.Length)
        Clipboard.SetText("yy")
        ' Character 22 is the Ctrl+V paste. It is refused at 159 characters, so the text keeps its
        ' length.
        Type(box, ChrW(22))
        Assert.Equal(159, box.Text.Length)
        Find(Of RadioButton)(dialog, "RadioButtonUnicode").Checked = True
        Assert.Equal(HorizontalAlignment.Right, box.TextAlign)
        ' In Unicode the same 159 characters need 3 parts. The box also aligns right.
        Assert.Equal("159 / 3 sms", counter.Text)
        Type(box, "z")
        Assert.Equal(159, box.Text.Length)
    End Sub

    <Fact>
    Public Sub SendNowChecksTheTextTheNumbersAndTheAccount()
        Dim dialog As mrsendmessage = Ready(2)
        Find(Of TextBox)(dialog, "TextBoxMessageText").Text = " "
        ' The checks run in order: text, then numbers, then account. Each one stops the send
        ' before the gateway, as the empty Calls() result confirms.
        Assert.Equal({"Please enter a text."}, Send(dialog))
        Find(Of TextBox)(dialog, "TextBoxMessageText").Text = "Hello"
        Assert.Equal({"No valid numbers are added !!!"}, Send(dialog))
        Find(Of DataGridView)(dialog, "DGContacts").Rows.Add("Someone", "70 111 222")
        Find(Of TextBox)(dialog, "textBoxPassword").Text = ""
        Assert.Equal({"User Name and Password are required"}, Send(dialog))
        Assert.Empty(Calls())
    End Sub

    <Fact>
    Public Sub SendNowDeliversLocalAndInternationalNumbersWithTheChosenSender()
        Dim dialog As mrsendmessage = Ready(0, 1)
        Dim country As ComboBox = Find(Of ComboBox)(dialog, "ComboBoxCountry")
        ' A country is picked by the Text column of its row. The expected lines show that the
        ' local number gains the prefix 961, while the international one keeps its own.
        country.SelectedIndex = country.Items.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CStr(r("Text")) = "LEBANON")
        Find(Of ComboBox)(dialog, "ComboBoxSenderId").SelectedItem = "MyShop"
        Assert.Equal({"Successfully Sent"}, Send(dialog, "98"))
        Assert.Equal({"9613123456" & vbTab & "MyShop" & vbTab & "1" & vbTab & "now" & vbTab & "Hello", "33612345678" & vbTab & "MyShop" & vbTab & "1" & vbTab & "now" & vbTab & "Hello"}, IO.File.ReadAllLines(Outbox))
    End Sub

    <Fact>
    Public Sub SixtyReceiversGoInBatchesOfTwentyFive()
        Dim dialog As mrsendmessage = Ready()
        For i As Integer = 0 To 59
            Find(Of DataGridView)(dialog, "DGContacts").Rows.Add("Receiver " & i, "+336000000" & i.ToString("00"))
        Next
        Find(Of RadioButton)(dialog, "RadioButtonUnicode").Checked = True
        Assert.Equal({"Successfully Sent"}, Send(dialog, "40"))
        ' The 60 receivers split as 25 + 25 + 10. Only the last batch has its flag set to 1.
        Assert.Equal({"sendSMScs 25 receivers, last 0 -> -9", "sendSMScs 25 receivers, last 0 -> -9", "sendSMScs 10 receivers, last 1 -> -9"}, Calls())
        Dim lines As String() = IO.File.ReadAllLines(Outbox)
        Assert.Equal(60, lines.Distinct().Count())
        ' With Unicode chosen, the third column reads 6, where the plain text send wrote 1.
        Assert.All(lines, Sub(line) Assert.Equal("6", line.Split(ControlChars.Tab)(2)))
    End Sub

    <Fact>
    Public Sub TheGatewaysAnswerIsShown()
        Dim dialog As mrsendmessage = Ready()
        For i As Integer = 0 To 100
            Find(Of DataGridView)(dialog, "DGContacts").Rows.Add("Receiver " & i, "+33600000" & i.ToString("000"))
        Next
        ' Sending to 101 receivers ends with the balance at "0" and the refusal message.
        Assert.Equal({"Not enough balance"}, Send(dialog, "0"))
        Find(Of TextBox)(dialog, "textBoxPassword").Text = "wrong"
        Assert.Equal({"Invalid UserName and Password"}, Send(dialog))
        StopGateway()
        ' Once the gateway is stopped, exactly one box appears; its text is not checked. The Send
        ' button must be enabled again after the failure.
        Assert.Single(Send(dialog))
        Assert.True(Find(Of Button)(dialog, "buttonSendMessage").Enabled)
    End Sub

    <Fact>
    Public Sub ScheduledSendReachesTheGatewayInUtc()
        Dim dialog As mrsendmessage = Ready(1)
        Dim schedule As CheckBox = Find(Of CheckBox)(dialog, "CheckBox1")
        schedule.Checked = True
        ' Ticking the schedule box shows the date group and renames the Send button.
        Assert.True(Find(Of GroupBox)(dialog, "GroupBox3").Visible)
        Assert.Equal("Send on Selected Date", Find(Of Button)(dialog, "buttonSendMessage").Text)
        Find(Of DateTimePicker)(dialog, "dtptosend").Value = New Date(2027, 3, 1)
        Find(Of ComboBox)(dialog, "cbhour").SelectedItem = "14"
        Find(Of ComboBox)(dialog, "cbminute").SelectedItem = "30"
        Find(Of ComboBox)(dialog, "ComboBoxGMT").SelectedValue = "2"
        Assert.Equal({"Successfully Sent"}, Send(dialog, "99"))
        ' A local time of 14:30 at offset 2 reaches the gateway as 12:30, confirming that the
        ' offset is subtracted.
        Assert.Equal("202703011230", IO.File.ReadAllLines(Outbox).Single().Split(ControlChars.Tab)(3))
        schedule.Checked = False
        Assert.False(Find(Of GroupBox)(dialog, "GroupBox3").Visible)
        Assert.Equal("Send Now", Find(Of Button)(dialog, "buttonSendMessage").Text)
    End Sub
End Class
