Imports System.Reflection
Imports SmsGatewayStandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test's hands on the windows: finds controls by name, clicks, types, and answers the modal
''' boxes that a job shows.
''' </summary>
Public Module Ui
    Public Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Raises the control's Click as a mouse click on it does.
    ''' </summary>
    Public Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Types each character as a key press does: the box takes it unless a handler refuses it.
    ''' </summary>
    Public Sub Type(ByVal box As TextBox, ByVal text As String)
        For Each c As Char In text
            Dim e As New KeyPressEventArgs(c)
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
            If e.Handled Then Continue For
            If c = ChrW(Keys.Back) Then
                box.Text = box.Text.Substring(0, box.Text.Length - 1)
            ElseIf c = ChrW(22) Then
                box.Text &= Clipboard.GetText()
            Else
                box.Text &= c
            End If
        Next
    End Sub

    Public Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(20)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>
    ''' Runs the action while a timer on this thread answers each modal window that opens: message
    ''' boxes are read and closed, any other form goes to onForm. Returns the texts of the boxes.
    ''' </summary>
    Public Function Answering(ByVal action As Action, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim seen As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not f.Modal OrElse seen.Contains(f) Then Continue For
                                       seen.Add(f)
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           shown.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.Close()
                                       ElseIf onForm IsNot Nothing Then
                                           onForm(f)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return shown
    End Function
End Module

''' <summary>
''' A fresh gateway stand-in for each test, its accounts and outbox in a temporary folder, and a
''' temporary home for the dialog's settings file.
''' </summary>
Public Class GatewayTest
    Implements IDisposable

    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly Gateway As Gateway
    Protected ReadOnly Host As OutlookStandIn.OutlookHost

    Public Sub New()
        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "data"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(Folder, "data"))
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "accounts.txt"), New String() {"demo,demo123,yes,100,.SMS.;MyShop", "closed,closed123,no,50,.SMS."})
        Gateway = New Gateway(IO.Path.Combine(Folder, "accounts.txt"), Outbox, "1.0")
        Gateway.Start()
        Host = New OutlookStandIn.OutlookHost(SampleCsv)
    End Sub

    Public Shared ReadOnly Property SampleCsv() As String
        Get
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

    Protected Function OpenDialog() As mrsendmessage
        Dim dialog As New mrsendmessage
        Answering(Sub() dialog.Show())
        Return dialog
    End Function

    ''' <summary>
    ''' Fills in the account on My Settings and clicks Test &amp; Save; returns the boxes shown.
    ''' </summary>
    Protected Function SaveAccount(ByVal dialog As mrsendmessage, ByVal user As String, ByVal password As String) As List(Of String)
        Find(Of TextBox)(dialog, "textBoxUserName").Text = user
        Find(Of TextBox)(dialog, "textBoxPassword").Text = password
        Return Answering(Sub() Find(Of Button)(dialog, "ButtonGetSenderId").PerformClick())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Gateway.Stop()
    End Sub
End Class
