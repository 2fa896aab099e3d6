Imports Microsoft.Office.Tools.Outlook

''' <summary>
''' Plays the user inside an AppDomain set up as the stand-in host sets up the add-in's: its
''' configuration file is ObdeRen.dll.config.
''' </summary>
Public Class HostProbe
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Both live in the add-in's AppDomain; the test holds only a proxy to this probe, so results
    ''' come back as strings, string arrays or a dictionary of strings.
    ''' </summary>
    Private host As OutlookStandIn.OutlookHost
    Private addIn As OutlookAddIn

    ''' <summary>
    ''' Starts the host over the folder (Nothing: no explorer) and loads the add-in; returns the
    ''' boxes shown while it starts.
    ''' </summary>
    Public Function Start(ByVal csv As String) As String()
        ' With Nothing the host has no explorer, so nothing is shown and Toolbars later gives an
        ' empty array.
        host = New OutlookStandIn.OutlookHost(csv)
        If host.Explorer IsNot Nothing Then host.Explorer.Show()
        ' The add-in is kept so that CloseExplorer can hook its Shutdown event.
        Return Answering(Sub() addIn = CType(host.LoadAddIn(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ObdeRen.dll")), OutlookAddIn)).ToArray()
    End Function

    ''' <summary>
    ''' Each visible bar's buttons as caption|tooltip|style|enabled.
    ''' </summary>
    Public Function Toolbars() As String()
        If host.Explorer Is Nothing Then Return New String() {}
        ' Only visible strips count; a hidden strip adds nothing, whatever it holds.
        Return (From strip In host.Explorer.Controls.OfType(Of ToolStrip)() Where strip.Visible
                From item In strip.Items.Cast(Of ToolStripItem)()
                Select String.Join("|", item.Text, item.ToolTipText, item.DisplayStyle, item.Enabled)).ToArray()
    End Function

    ''' <summary>
    ''' Selects the rows, clicks the add-in's button and reads the dialog that opens, then closes it.
    ''' </summary>
    Public Function ClickButton(ByVal rows As Integer()) As Dictionary(Of String, String)
        Dim seen As New Dictionary(Of String, String)
        ' Rows whose index is listed are selected and all others cleared, so an earlier call's
        ' selection does not carry over.
        For Each row As ListViewItem In host.Explorer.List.Items
            row.Selected = rows.Contains(row.Index)
        Next
        ' Single fails unless the explorer has exactly one strip; its first item is taken as the
        ' add-in's button.
        Dim button As ToolStripItem = host.Explorer.Controls.OfType(Of ToolStrip)().Single().Items(0)
        Answering(Sub() button.PerformClick(), Sub(dialog)
                                                   Dim grid As DataGridView = Find(Of DataGridView)(dialog, "DGContacts")
                                                   ' The dialog object's identity hash, so the test can
                                                   ' tell that two clicks opened different dialogs.
                                                   seen("id") = Runtime.CompilerServices.RuntimeHelpers.GetHashCode(dialog).ToString()
                                                   ' The grid's empty new-row is skipped; each contact
                                                   ' reads name=number, and contacts are joined by
                                                   ' semicolons.
                                                   seen("grid") = String.Join(";", From r In grid.Rows.Cast(Of DataGridViewRow)() Where Not r.IsNewRow Select r.Cells(0).Value & "=" & r.Cells(1).Value)
                                                   seen("gmt") = Find(Of ComboBox)(dialog, "ComboBoxGMT").SelectedValue & " of " & Find(Of ComboBox)(dialog, "ComboBoxGMT").Items.Count
                                                   seen("countries") = Find(Of ComboBox)(dialog, "ComboBoxCountry").Items.Count
                                                   seen("schedule") = Find(Of GroupBox)(dialog, "GroupBox3").Visible
                                                   ' Selected indexes of the hour and minute boxes,
                                                   ' which the test compares with the clock.
                                                   seen("time") = Find(Of ComboBox)(dialog, "cbhour").SelectedIndex & ":" & Find(Of ComboBox)(dialog, "cbminute").SelectedIndex
                                                   seen("tab") = Find(Of TabControl)(dialog, "TabControlHelp").SelectedTab.Text
                                                   seen("notice") = Find(Of Label)(dialog, "lblNotification").Visible
                                                   seen("sender") = Find(Of ComboBox)(dialog, "ComboBoxSenderId").Text
                                                   seen("help") = Find(Of RichTextBox)(dialog, "RichTextBox1").Text
                                                   dialog.Close()
                                               End Sub)
        Return seen
    End Function

    ''' <summary>
    ''' Closes the explorer window; True when the add-in was shut down.
    ''' </summary>
    Public Function CloseExplorer() As Boolean
        Dim shutDown As Boolean = False
        ' Hooked before closing, so the result is True only if Shutdown is raised during Close
        ' itself.
        AddHandler addIn.Shutdown, Sub() shutDown = True
        host.Explorer.Close()
        Return shutDown
    End Function
End Class

Public Class HostTests
    Private Shared Function NewProbe() As HostProbe
        ' A new data home for each probe, so no settings from an earlier probe are found; the
        ' variable belongs to the process, so the new domain sees it too.
        Dim data As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(data)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' The new domain shares the tests' base folder but reads ObdeRen.dll.config instead of the
        ' test assembly's configuration.
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = IO.Path.Combine(folder, "ObdeRen.dll.config")}
        Dim domain As AppDomain = AppDomain.CreateDomain("AddIn", Nothing, setup)
        ' This gives back a proxy; HostProbe's methods run inside the new domain.
        Return CType(domain.CreateInstanceAndUnwrap(GetType(HostProbe).Assembly.FullName, GetType(HostProbe).FullName), HostProbe)
    End Function

    <Fact>
    Public Sub StartAddsTheTemporaryToolbarWithTheSmsButton()
        Dim probe As HostProbe = NewProbe()
        ' Mono's AxHost can't make the button's picture: ThisAddIn_Startup's catch shows that once.
        Assert.Single(probe.Start(GatewayTest.SampleCsv))
        Dim button As String = Assert.Single(probe.Toolbars())
        Assert.Matches("^.+\|Send SMS to selected contacts\|ImageAndText\|True$", button)
    End Sub

    <Fact>
    Public Sub StartWithoutAnExplorerShowsTheErrorAndNoToolbar()
        Dim probe As HostProbe = NewProbe()
        ' Without an explorer the add-in's startup fails on a null reference, shows that as its
        ' one box and adds no strip.
        Assert.StartsWith("Object reference not set", Assert.Single(probe.Start(Nothing)))
        Assert.Empty(probe.Toolbars())
    End Sub

    <Fact>
    Public Sub TheButtonOpensAFreshDialogWithTheSelectedContacts()
        Dim probe As HostProbe = NewProbe()
        probe.Start(GatewayTest.SampleCsv)
        Dim before As Date = Now
        ' Rows 0, 1 and 3 are selected, yet only two contacts reach the grid.
        Dim first As Dictionary(Of String, String) = probe.ClickButton(New Integer() {0, 1, 3})
        Dim after As Date = Now
        Assert.Equal("Rami Haddad=03 123 456;Claire Martin=+33 6 12 34 56 78", first("grid"))
        ' The GMT box preselects the machine's current UTC offset in hours, among 25 entries from
        ' -12 to +12.
        Assert.Equal(TimeZone.CurrentTimeZone.GetUtcOffset(Now).TotalHours & " of 25", first("gmt"))
        Assert.Equal(CStr(GmtCoutry.loadcountries().Rows.Count), first("countries"))
        Assert.Equal("False", first("schedule"))
        ' Reading the clock before and after the click lets a minute that turns over during it
        ' still match.
        Assert.Contains(first("time"), {before.Hour & ":" & before.Minute, after.Hour & ":" & after.Minute})
        Assert.Equal("My Settings", first("tab"))
        Assert.Equal("True", first("notice"))
        Assert.Equal(".SMS.", first("sender"))
        For Each heading As String In {"My Settings", "Message text", "Receivers", "Send Message", "Delivery Report"}
            Assert.Contains(vbLf & heading & vbLf, first("help"))
        Next
        ' A second click opens a new dialog, not the first one again, and it holds only row 4's
        ' contact.
        Dim second As Dictionary(Of String, String) = probe.ClickButton(New Integer() {4})
        Assert.NotEqual(first("id"), second("id"))
        Assert.Equal("Lina Khoury=70 987 654", second("grid"))
    End Sub

    <Fact>
    Public Sub ClosingTheExplorerShutsTheAddInDown()
        Dim probe As HostProbe = NewProbe()
        probe.Start(GatewayTest.SampleCsv)
        Assert.True(probe.CloseExplorer())
    End Sub
End Class
