''' <summary>
''' A fresh gateway stand-in process for each test, its accounts and outbox in a temporary folder,
''' and a temporary home for the dialog's settings file.
''' </summary>
Public Class GatewayTest
    Implements IDisposable

    ''' <summary>
    ''' A random name under the temp folder, so each test has its own accounts, outbox and settings.
    ''' </summary>
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly Host As OutlookStandIn.OutlookHost
    Private gateway As Process
    ''' <summary>
    ''' What the gateway wrote to its output.
    ''' </summary>
    Protected ReadOnly GatewayLog As New List(Of String)

    Public Sub New()
        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "data"))
        ' The dialog's settings file is looked for under this data home, which is where
        ' SettingsFile points.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(Folder, "data"))
        ' demo is active with 100 credits and two sender ids; closed is inactive, so logging in to
        ' it gives -2.
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "accounts.txt"), New String() {"demo,demo123,yes,100,.SMS.;MyShop", "closed,closed123,no,50,.SMS."})
        StartGateway("1.0")
        Try
            Host = New OutlookStandIn.OutlookHost(SampleCsv)
        Catch
            ' xunit disposes no object whose constructor failed.
            StopGateway()
            Throw
        End Try
    End Sub

    Protected Sub StartGateway(ByVal version As String)
        ' Each start is a new process under mono on the gateway's fixed address, with the version
        ' its gov operation will report.
        Dim start As New ProcessStartInfo("mono", String.Join(" ", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmsGateway.exe"), IO.Path.Combine(Folder, "accounts.txt"), "--outbox", Outbox, "--version", version))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Dim listening As New Threading.ManualResetEvent(False)
        gateway = Process.Start(start)
        ' The handler is attached before BeginOutputReadLine, so the first line, printed once the
        ' listener has started, cannot be missed; it releases the wait below, and every line also
        ' goes to GatewayLog.
        AddHandler gateway.OutputDataReceived, Sub(sender, e)
                                                   If e.Data Is Nothing Then Return
                                                   SyncLock GatewayLog
                                                       GatewayLog.Add(e.Data)
                                                   End SyncLock
                                                   listening.Set()
                                               End Sub
        gateway.BeginOutputReadLine()
        ' Up to 20 seconds for that first line; on timeout the process is stopped before the test
        ' fails.
        If listening.WaitOne(20000) Then Return
        StopGateway()
        Assert.Fail("the gateway did not start")
    End Sub

    Protected Sub StopGateway()
        Try
            gateway.Kill()
        Catch ex As InvalidOperationException
            ' It has exited already.
        End Try
        ' Waiting for the exit lets a following StartGateway bind the same fixed address again.
        gateway.WaitForExit()
    End Sub

    Public Shared ReadOnly Property SampleCsv() As String
        Get
            ' Four levels up from the test binaries, then down into stubs/Outlook.
            Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Outlook", "sample.csv"))
        End Get
    End Property

    Protected ReadOnly Property Outbox() As String
        Get
            Return IO.Path.Combine(Folder, "outbox.txt")
        End Get
    End Property

    Protected ReadOnly Property SettingsFile() As String
        Get
            Return IO.Path.Combine(Folder, "data", "mocloginData.xml")
        End Get
    End Property

    ''' <summary>
    ''' Spends credits of the demo account from another session, as another sender would.
    ''' </summary>
    Protected Sub SpendCredits(ByVal count As Integer)
        Dim client As New ObdeRen.SMSSend.ServiceSoapClient
        Dim session As String = client.ClientLogIn("demo", "demo123")(0)
        ' count receivers as "0" then "~33600000000" each, so 2 gives "0~33600000000~33600000000";
        ' the gateway drops the leading 0, takes one credit a receiver and answers -9.
        Assert.Equal("-9", client.sendSMScs(session, "elsewhere", "0" & String.Concat(Enumerable.Repeat("~33600000000", count)), 1, ".SMS.", "0", 1, 1))
    End Sub

    Protected Function OpenDialog() As mrsendmessage
        Dim dialog As New mrsendmessage
        ' Shown inside Answering, so any box raised while the dialog loads is handled there.
        Answering(Sub() dialog.Show())
        Return dialog
    End Function

    ''' <summary>
    ''' Fills in the account on My Settings and clicks Test &amp; Save; returns the boxes shown.
    ''' </summary>
    Protected Function SaveAccount(ByVal dialog As mrsendmessage, ByVal user As String, ByVal password As String) As List(Of String)
        Find(Of TextBox)(dialog, "textBoxUserName").Text = user
        Find(Of TextBox)(dialog, "textBoxPassword").Text = password
        Return Answering(Sub() Click(Find(Of Button)(dialog, "ButtonGetSenderId")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' ToList copies the open forms first, since closing one changes Application.OpenForms;
            ' the Finally stops the gateway even if a close throws.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
        Finally
            StopGateway()
        End Try
    End Sub
End Class
