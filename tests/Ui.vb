Imports System.Reflection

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
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not done() AndAlso clock.Elapsed.TotalSeconds < 20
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
