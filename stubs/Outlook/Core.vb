' Stand-in for Office's command bars (Microsoft.Office.Core), which can't run here: only what
' ObdeRen calls. Each bar is a ToolStrip at the top of the host's explorer window, each button a
' ToolStripButton whose click raises CommandBarButton.Click.
Namespace Microsoft.Office.Core

    Public Enum MsoBarPosition
        msoBarTop = 1
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum MsoButtonStyle
        msoButtonIconAndCaption = 3
    End Enum

    Public Class CommandBars
        Private ReadOnly host As Control

        Friend Sub New(ByVal host As Control)
            Me.host = host
        End Sub

        ''' <summary>
        ''' Bars live only while the program runs, so a temporary bar and another are alike here.
        ''' </summary>
        Public Function Add(ByVal Name As Object, ByVal Position As Object, ByVal MenuBar As Object, ByVal Temporary As Object) As CommandBar
            ' Only Name is used: Position, MenuBar and Temporary are ignored and every bar is
            ' docked at the top, whereas Office places a bar by its Position, floating it for
            ' msoBarFloating.
            Dim bar As New CommandBar(CStr(Name))
            host.Controls.Add(bar.Strip)
            Return bar
        End Function
    End Class

    Public Class CommandBar
        Friend ReadOnly Strip As New ToolStrip
        Private ReadOnly _controls As CommandBarControls

        Friend Sub New(ByVal name As String)
            Strip.Name = name
            Strip.Dock = DockStyle.Top
            Strip.Visible = False
            _controls = New CommandBarControls(Strip)
        End Sub

        Public WriteOnly Property Visible() As Boolean
            Set(ByVal value As Boolean)
                Strip.Visible = value
            End Set
        End Property

        Public ReadOnly Property Controls() As CommandBarControls
            Get
                Return _controls
            End Get
        End Property
    End Class

    Public Class CommandBarControls
        Private ReadOnly strip As ToolStrip

        Friend Sub New(ByVal strip As ToolStrip)
            Me.strip = strip
        End Sub

        Public Function Add(ByVal Type As MsoControlType, Optional ByVal Id As Object = Nothing, Optional ByVal Parameter As Object = Nothing, Optional ByVal Before As Object = Nothing, Optional ByVal Temporary As Object = Nothing) As CommandBarControl
            ' Type and the other arguments are ignored and a button is always made, whereas Office
            ' creates the control type asked for, such as a popup.
            Dim button As New CommandBarButton
            strip.Items.Add(button.Item)
            Return button
        End Function
    End Class

    Public Class CommandBarControl
        Friend ReadOnly Item As New ToolStripButton
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Friend Sub New()
            AddHandler Item.Click, AddressOf ItemClick
        End Sub

        Private Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim cancelDefault As Boolean = False
            RaiseEvent Click(Me, cancelDefault)
        End Sub

        Public WriteOnly Property Caption() As String
            Set(ByVal value As String)
                Item.Text = value
            End Set
        End Property

        Public WriteOnly Property TooltipText() As String
            Set(ByVal value As String)
                Item.ToolTipText = value
            End Set
        End Property

        Public WriteOnly Property Style() As MsoButtonStyle
            Set(ByVal value As MsoButtonStyle)
                Item.DisplayStyle = If(value = MsoButtonStyle.msoButtonIconAndCaption, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Text)
            End Set
        End Property

        Public WriteOnly Property Enabled() As Boolean
            Set(ByVal value As Boolean)
                Item.Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' Taken and dropped: the stand-in draws no picture.
        ''' </summary>
        Public WriteOnly Property Picture() As stdole.IPictureDisp
            Set(ByVal value As stdole.IPictureDisp)
            End Set
        End Property
    End Class

End Namespace
