' Stand-in for ComponentOne's C1Command (toolbars, menus and their commands), which no registry
' here serves. It hands on to Windows Forms' ToolStrip: each command link is one menu item that
' shows its command and raises the command's Click.
Namespace C1Command

    Public Enum VisualStyle
        Custom
    End Enum

    Public Class ClickEventArgs
        Inherits EventArgs
    End Class

    Public Class C1Command
        Inherits Component
        Private _enabled As Boolean = True
        Friend ReadOnly Items As New List(Of ToolStripItem)

        Public Event Click(sender As Object, e As ClickEventArgs)

        Public Property Name As String
        Public Property Text As String
        Public Property Image As Image
        Public Property ToolTipText As String
        Public Property ShortcutText As String

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each item As ToolStripItem In Items
                    item.Enabled = value
                Next
            End Set
        End Property

        Friend Sub OnClick()
            RaiseEvent Click(Me, New ClickEventArgs())
        End Sub
    End Class

    ' A command that opens a list of links, as a drop-down or as a context menu.
    Public Class C1CommandMenu
        Inherits C1Command
        Friend ReadOnly Strip As New ContextMenuStrip()

        Public ReadOnly Property CommandLinks As New C1CommandLinks(Strip.Items)
        Public Property HideNonRecentLinks As Boolean
        Public Property VisualStyleBase As VisualStyle
    End Class

    Public Class C1ContextMenu
        Inherits C1CommandMenu
    End Class

    Public Class C1CommandLink
        Inherits Component
        Private _command As C1Command
        Friend ReadOnly Item As New ToolStripMenuItem()

        Public Property SortOrder As Integer

        Public Sub New()
            AddHandler Item.Click, Sub() _command?.OnClick()
        End Sub

        Public Property Command As C1Command
            Get
                Return _command
            End Get
            Set(value As C1Command)
                _command = value
                value.Items.Add(Item)
                ' In this stub Text, Image and ToolTipText are copied only once, when the command
                ' is set, so later changes to them never reach the item; only Enabled is kept in
                ' step. In C1Command, links follow changes to their command.
                Item.Text = value.Text
                Item.Image = value.Image
                Item.ToolTipText = value.ToolTipText
                Item.Enabled = value.Enabled
                If TypeOf value Is C1CommandMenu Then Item.DropDown = CType(value, C1CommandMenu).Strip
            End Set
        End Property
    End Class

    Public Class C1CommandLinks
        Private ReadOnly _items As ToolStripItemCollection

        Friend Sub New(items As ToolStripItemCollection)
            _items = items
        End Sub

        Public Sub AddRange(links As C1CommandLink())
            For Each link As C1CommandLink In links
                _items.Add(link.Item)
            Next
        End Sub
    End Class

    Public Class C1ToolBar
        Inherits ToolStrip

        Public ReadOnly Property CommandLinks As New C1CommandLinks(Items)
        Public Property CommandHolder As C1CommandHolder
        Public Property VisualStyleBase As VisualStyle

        Public Sub New()
            MyBase.New()
        End Sub

        Public WriteOnly Property Movable As Boolean
            Set(value As Boolean)
                ' In this stub Movable only shows or hides the grip, whereas in C1ToolBar it
                ' decides whether the user can move the toolbar.
                GripStyle = If(value, ToolStripGripStyle.Visible, ToolStripGripStyle.Hidden)
            End Set
        End Property
    End Class

    Public Class C1MainMenu
        Inherits C1ToolBar

        Public Sub New()
            GripStyle = ToolStripGripStyle.Hidden
        End Sub
    End Class

    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Commands As New List(Of C1Command)
        Public Property Owner As Form

        Public Sub SetC1ContextMenu(control As Control, menu As C1ContextMenu)
            control.ContextMenuStrip = menu.Strip
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
