' Outlook add-in class that, on startup, adds a temporary top-docked toolbar to the active
' explorer holding one icon-and-caption button. Clicking that button opens the mrsendmessage form
' as a modal dialog and disposes it once it closes. Button pictures go through ConvertImage,
' because Office command bars need a COM IPictureDisp rather than a .NET Image. loadcmb separately
' builds a fresh table of whole-hour GMT offsets each time it is called.
Imports System.Drawing
Imports Microsoft.Office
Imports System.String
Imports System.Windows.Forms
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Timers

Public Class ThisAddIn


    Delegate Sub del()
    Private WithEvents newcommand As Microsoft.Office.Core.CommandBarButton
    Friend WithEvents testpane As Microsoft.Office.Tools.CustomTaskPane
    Friend WithEvents Reminderpane As Microsoft.Office.Tools.CustomTaskPane
    Dim newMenu As CalendarView
    Dim contactMod As ContactsModule
    Dim WithEvents e_NewMenu As Microsoft.Office.Core.CommandBarButton
    Public Shared myCommandBarControll As Microsoft.Office.Core.CommandBar
    Dim WithEvents myButton As Microsoft.Office.Core.CommandBarButton
    Public WithEvents item As AppointmentItem
    Public Shared selectedEntryId As String
    Public Shared selecteditem As AppointmentItem
    Private _CalendarItems As Items
    Private _CalendarFolder As MAPIFolder
    Private WithEvents currentExplorer As Explorer = Nothing
    Public Shared _ContactFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
    Public exist As Boolean
    Public Shared temp As Boolean
    Public Shared old As Boolean
    Public Shared batchid As String
    Public Shared datesms As DateTime
    Public Shared textsms As String
    Public Shared beforetime As Integer
    Public Shared msgType As String
    Public Shared tZone As String
    Public Shared sid As String
    Public Shared toNumber As String
    Public Shared beforeIndex As String
    Public Shared gmtreminder As String
    Dim dad As Boolean = False
    Public Shared myBar As Microsoft.Office.Core.CommandBar
    Public Shared success As Boolean
    Public Shared WithEvents timer As System.Timers.Timer
    Dim WithEvents writeToText As Microsoft.Office.Core.CommandBarButton

    ''' <summary>
    ''' myButton_Click declares a local variable of the same name, so the dialog it opens is never
    ''' stored in this shared field.
    ''' </summary>
    Public Shared WithEvents smsForm As mrsendmessage

    Friend WithEvents taskPane As Microsoft.Office.Tools.CustomTaskPane

    ''' <summary>
    ''' Returns a new two-column table on every call: Text holds the label and Value holds the
    ''' offset as a two-decimal string. It has 25 rows ordered from "-12.00" up to "12.00". Positive
    ''' values carry no plus sign, for example "5.00", so they parse directly as numbers.
    ''' </summary>
    Public Function loadcmb() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Text")
        dt.Columns.Add("Value")
        ' row(0) fills Text and row(1) fills Value by column position. Each row comes from
        ' dt.NewRow so that it carries this schema. A new row is created before every Add, because
        ' adding the same DataRow twice would throw.
        Dim row As DataRow = dt.NewRow
        row(0) = "GMT (-12.00)-Kwajalein"
        row(1) = "-12.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (-11.00)-Midway Island, Samoa"
        row(1) = "-11.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-10.00)-Hawaii, Tahiti"
        row(1) = "-10.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-9.00)-USA Alaska"
        row(1) = "-9.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-8.00)-Canada Yukon & Pacific"
        row(1) = "-8.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-7.00)-Canada Mountain, USA Arizona"
        row(1) = "-7.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-6.00)-Canada Central, Mexico,USA "
        row(1) = "-6.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-5.00)Bahamas, Haiti"
        row(1) = "-5.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (-4.00)-Argentina western, Bolivia"
        row(1) = "-4.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (-3.00)-Argentina, Brazil East"
        row(1) = "-3.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-2.00)-Antarctica"
        row(1) = "-2.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (-1.00)-Azores, Cape Verde"
        row(1) = "-1.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+0.00)-England, Liberia"
        row(1) = "0.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+ 1.00)- Algeria"
        row(1) = "1.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (+2.00)-Lebanon"
        row(1) = "2.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+3.00)-Lebanon(Summer),Iraq"
        row(1) = "3.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (+4.00)-Armenia"
        row(1) = "4.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (+5.00)-Russian Federation zone four"
        row(1) = "5.00"
        dt.Rows.Add(row)
        row = dt.NewRow
        row(0) = "GMT (+6.00)-Bangladesh"
        row(1) = "6.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+7.00)- Russian Federation zone six"
        row(1) = "7.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (8.00)-Australia Western"
        row(1) = "8.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+9.00)-Japan, Korea"
        row(1) = "9.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+10.00)-Australia"
        row(1) = "10.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+11.00)-Russian Federation zone ten"
        row(1) = "11.00"
        dt.Rows.Add(row)

        row = dt.NewRow
        row(0) = "GMT (+12.00)-Fiji, New Zealand"
        row(1) = "12.00"
        dt.Rows.Add(row)
        Return dt
    End Function
    ''' <summary>
    ''' Puts the jalnerel1 icon into an ImageList to get it back as an Image at the list's default
    ''' 16x16 size, then converts it with ConvertImage. On any failure it shows the message and
    ''' returns Nothing, so callers must handle a null picture.
    ''' </summary>
    Private Function getImage() As stdole.IPictureDisp
        Dim result As stdole.IPictureDisp = Nothing

        Try
            Dim icon As Icon = My.Resources.jalnerel1
            Dim ic As New ImageList
            ic.Images.Add(icon)
            result = ConvertImage.Convert(ic.Images(0))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads Application.ActiveExplorer, so it needs an open explorer window. If there is none, or
    ''' any other step fails, the exception is shown in a message box and Outlook runs on without
    ''' the toolbar.
    ''' </summary>
    Private Sub ThisAddIn_Startup() Handles Me.Startup
        Dim mc As Microsoft.Office.Core.CommandBar
        Try
            Dim bar As String = "Jalnerel ToolBar"
            Dim mcs As Microsoft.Office.Core.CommandBars = Application.ActiveExplorer.CommandBars
            ' Arguments are name, position, MenuBar=False and Temporary=True. Because the toolbar
            ' is temporary, Office does not keep it after Outlook closes, and it is rebuilt on
            ' each startup.
            mc = mcs.Add(bar, Microsoft.Office.Core.MsoBarPosition.msoBarTop, False, True)
            mc.Visible = True

            Dim capt As String = "Jalnerel.com SMS service"
            ' The final True makes the button temporary as well. Assigning it to the WithEvents
            ' field wires up myButton_Click. Keeping it in a class field rather than a local keeps
            ' the COM wrapper referenced, so its Click event keeps firing.
            myButton = mc.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True)

            myButton.Caption = capt
            myButton.TooltipText = "Send SMS to selected contacts"
            myButton.Style = Microsoft.Office.Core.MsoButtonStyle.msoButtonIconAndCaption
            myButton.Enabled = True

            ' Unlike getImage, which starts from an icon, this passes the jalnerel resource
            ' straight to ConvertImage.Convert.
            myButton.Picture = ConvertImage.Convert(My.Resources.jalnerel)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Nothing is removed here because the toolbar and its button were both created as temporary.
    ''' </summary>
    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the user closes the form, and only then is Dispose called. Only
    ''' exceptions derived from SystemException are caught and shown; any other exception type
    ''' propagates out of the handler.
    ''' </summary>
    Private Sub myButton_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean) Handles myButton.Click
        Try

            Dim smsForm As New mrsendmessage
            smsForm.ShowDialog()
            smsForm.Dispose()

        Catch ex As SystemException
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
