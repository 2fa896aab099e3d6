Imports System.Xml

Public Class AccountTests
    Inherits GatewayTest

    <Fact>
    Public Sub TestAndSaveChecksTheAccountAndSavesTheSettings()
        ' An empty user name, a wrong password and the inactive "closed" account each give exactly
        ' one box, and none of them leaves a settings file behind.
        Dim dialog As mrsendmessage = OpenDialog()
        Assert.Equal({"User Name and password are required !!"}, SaveAccount(dialog, "", "demo123"))
        Assert.Equal({"Invalid UserName and Password"}, SaveAccount(dialog, "demo", "wrong"))
        Assert.Equal({"Inactive account"}, SaveAccount(dialog, "closed", "closed123"))
        Assert.False(IO.File.Exists(SettingsFile))
        ' The settings folder is gone only around this save: a correct login then still ends in
        ' exactly one box, and the folder is back before the save that must show none.
        IO.Directory.Delete(IO.Path.GetDirectoryName(SettingsFile))
        Assert.Single(SaveAccount(dialog, "demo", "demo123"))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(SettingsFile))

        Assert.Empty(SaveAccount(dialog, "demo", "demo123"))
        ' The 100 credits and both sender ids come from the demo line written by GatewayTest's
        ' constructor, whose ".SMS.;MyShop" the gateway splits at the semicolon.
        Assert.Equal("100", Find(Of Label)(dialog, "labelBalance").Text)
        Assert.Equal({".SMS.", "MyShop"}, Find(Of ComboBox)(dialog, "ComboBoxSenderId").Items.Cast(Of String)())
        Assert.False(Find(Of Label)(dialog, "lblNotification").Visible)
        ' The saved user element has seven children in a fixed order: 0 the user name, 1 the
        ' password in a form other than as typed, 2 the first sender id, 5 the country's value and
        ' 6 its selected index, here 0.
        Dim user As XmlNode = LoadSettings()
        Assert.Equal("demo", user.ChildNodes(0).InnerText)
        Assert.NotEqual("demo123", user.ChildNodes(1).InnerText)
        Assert.Equal(".SMS.", user.ChildNodes(2).InnerText)
        Assert.Equal("0", user.ChildNodes(6).InnerText)

        ' Changing only the country and saving again still leaves seven children, now with index 5
        ' and that country's SelectedValue beside it.
        Find(Of ComboBox)(dialog, "ComboBoxCountry").SelectedIndex = 5
        Assert.Empty(SaveAccount(dialog, "demo", "demo123"))
        user = LoadSettings()
        Assert.Equal(7, user.ChildNodes.Count)
        Assert.Equal("5", user.ChildNodes(6).InnerText)
        Assert.Equal(CStr(Find(Of ComboBox)(dialog, "ComboBoxCountry").SelectedValue), user.ChildNodes(5).InnerText)
    End Sub

    Private Function LoadSettings() As XmlNode
        Dim doc As New XmlDocument
        doc.Load(SettingsFile)
        Return doc.SelectSingleNode("/Data/user")
    End Function

    <Fact>
    Public Sub NoConnectionAndNewVersionPanels()
        Dim dialog As mrsendmessage = OpenDialog()
        ' With no gateway listening, the save shows the connection panel and leaves the
        ' test-and-save button enabled for another try.
        StopGateway()
        SaveAccount(dialog, "demo", "demo123")
        Assert.True(Find(Of Panel)(dialog, "pnlConnection").Visible)
        Assert.True(Find(Of Button)(dialog, "ButtonGetSenderId").Enabled)
        ' Button1 is clicked once a gateway is back; the gov operation reports the version passed
        ' to StartGateway, and 1.1 brings up pnlVersion where 1.0 does not.
        StartGateway("1.0")
        Click(Find(Of Button)(dialog, "Button1"))
        Assert.False(Find(Of Panel)(dialog, "pnlConnection").Visible)
        Assert.False(Find(Of Panel)(dialog, "pnlVersion").Visible)
        StopGateway()
        StartGateway("1.1")
        Click(Find(Of Button)(dialog, "Button1"))
        Assert.True(Find(Of Panel)(dialog, "pnlVersion").Visible)
    End Sub

    <Fact>
    Public Sub ReopeningRestoresTheSavedAccountWithoutRewritingIt()
        Dim first As mrsendmessage = OpenDialog()
        Find(Of ComboBox)(first, "ComboBoxCountry").SelectedIndex = 3
        SaveAccount(first, "demo", "demo123")
        first.Close()
        Dim saved As String = IO.File.ReadAllText(SettingsFile)
        ' Another session spends 23 of the 100 credits after the dialog is closed, so the second
        ' dialog's 77 shows that it fetches the balance afresh, while the settings file stays
        ' exactly as saved.
        SpendCredits(23)

        Dim second As mrsendmessage = OpenDialog()
        Assert.Equal("demo", Find(Of TextBox)(second, "textBoxUserName").Text)
        Assert.Equal("demo123", Find(Of TextBox)(second, "textBoxPassword").Text)
        Assert.Equal(3, Find(Of ComboBox)(second, "ComboBoxCountry").SelectedIndex)
        Assert.Equal("77", Find(Of Label)(second, "labelBalance").Text)
        Assert.Equal({".SMS.", "MyShop"}, Find(Of ComboBox)(second, "ComboBoxSenderId").Items.Cast(Of String)())
        Assert.Equal(saved, IO.File.ReadAllText(SettingsFile))
    End Sub

    <Fact>
    Public Sub ClickingTheBalancePanelRefreshesTheBalance()
        Dim dialog As mrsendmessage = OpenDialog()
        ' Before any account is saved, clicking the balance shows this one box.
        Assert.Equal({"UserName and Password are required"}, Answering(Sub() Click(Find(Of Label)(dialog, "labelBalance"))))
        SaveAccount(dialog, "demo", "demo123")
        Dim balance As Label = Find(Of Label)(dialog, "labelBalance")
        Dim credits As Integer = 100
        ' One more credit is spent elsewhere before each click, so the label must read 99, 98,
        ' then 97; PumpUntil waits for that text and for the send button to be enabled again.
        For Each name As String In {"panelBalance", "labelBalance", "Label8"}
            credits -= 1
            SpendCredits(1)
            Click(Find(Of Control)(dialog, name))
            PumpUntil(Function() balance.Text = CStr(credits) AndAlso Find(Of Button)(dialog, "buttonSendMessage").Enabled)
        Next
    End Sub

    ''' <summary>
    ''' Mono 6.8 finds xdg-open but never runs it, and Process.Start throws: that it throws shows
    ''' that the click reached Process.Start.
    ''' </summary>
    <Fact>
    Public Sub EachLinkReachesProcessStart()
        Dim dialog As mrsendmessage = OpenDialog()
        For Each name As String In {"lblNewVersion", "Label6", "Label7", "labelForgetPassword"}
            ' The click's failure arrives as the inner exception, whose stack must pass through
            ' both Process.Start and the label's own _Click handler.
            Dim thrown As Exception = Assert.ThrowsAny(Of Exception)(Sub() Click(Find(Of Label)(dialog, name)))
            Assert.Contains("Process.Start", thrown.InnerException.StackTrace)
            Assert.Contains(name & "_Click", thrown.InnerException.StackTrace)
        Next
    End Sub
End Class
