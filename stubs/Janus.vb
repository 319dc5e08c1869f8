' Stand-in for the Janus UI controls (Janus.Windows.UI, Janus.Windows.EditControls,
' Janus.Windows.GridEX.EditControls), which no registry serves. Each class is a plain Windows
' Forms control with only the members the program calls.
Imports System.ComponentModel

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Office2003
        VS2005
    End Enum

    Public Enum InheritableBoolean
        [False]
    End Enum

    Public Enum BackgroundGradientMode
        None
    End Enum

    Public Class FormatStyle
        Public Property BackgroundGradientMode As BackgroundGradientMode
    End Class

End Namespace

Namespace Janus.Windows.UI.CommandBars

    Public Enum CommandType
        Command
        Separator
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs
    End Class

    Public Class UICommand
        Inherits Component

        Public Event Click(ByVal sender As Object, ByVal e As CommandEventArgs)

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
        Public Property Icon As Icon
        Public Property Image As Image
        Public Property Shortcut As Shortcut
        Public Property CommandType As CommandType

        Friend Sub PerformClick()
            RaiseEvent Click(Me, New CommandEventArgs)
        End Sub
    End Class

    ''' <summary>Holds the commands; a shortcut key pressed on its container raises that command's Click.</summary>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Private _containerControl As ContainerControl

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Commands As New List(Of UICommand)
        Public ReadOnly Property ContextMenus As New List(Of UIContextMenu)
        Public Property Id As Guid
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar

        Public Property ContainerControl As ContainerControl
            Get
                Return _containerControl
            End Get
            Set(ByVal value As ContainerControl)
                _containerControl = value
                If TypeOf value Is Form Then CType(value, Form).KeyPreview = True
                AddHandler value.KeyDown, AddressOf ContainerKeyDown
            End Set
        End Property

        Private Sub ContainerKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim command As UICommand = Commands.Find(Function(c) c.Shortcut <> Shortcut.None AndAlso CInt(c.Shortcut) = CInt(e.KeyData))
            If command IsNot Nothing Then
                e.Handled = True
                command.PerformClick()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A menu whose items are the manager's commands, looked up by Key, built each time it opens.</summary>
    Public Class UIContextMenu
        Inherits ContextMenuStrip
        Implements ISupportInitialize

        Public Property CommandManager As UICommandManager
        Public ReadOnly Property Commands As New List(Of UICommand)
        Public Property Key As String
        ''' <summary>
        ''' UseThemes and VisualStyle are stored and never read in this stub, so the menu keeps the
        ''' plain Windows Forms look, whereas the Janus menu draws itself in the chosen visual
        ''' style.
        ''' </summary>
        Public Property UseThemes As Janus.Windows.UI.InheritableBoolean
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle

        Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
            Items.Clear()
            For Each entry As UICommand In Commands
                If entry.CommandType = CommandType.Separator Then
                    Items.Add(New ToolStripSeparator)
                    Continue For
                End If
                Dim command As UICommand = CommandManager.Commands.Find(Function(c) c.Key = entry.Key)
                Dim image As Image = If(command.Image, If(command.Icon Is Nothing, Nothing, command.Icon.ToBitmap))
                Items.Add(New ToolStripMenuItem(command.Text, image, Sub() command.PerformClick()))
            Next
            MyBase.OnOpening(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' In this stub the rebar is a bare panel that holds a CommandManager and draws nothing,
    ''' whereas the Janus rebar hosts and draws the manager's command bars.
    ''' </summary>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize

        Public Property CommandManager As UICommandManager

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.UI.Tab

    Public Enum PageBorder
        None
    End Enum

    ''' <summary>Shows one page at a time; the strip of page captions takes 23 pixels while ShowTabs is on.</summary>
    Public Class UITab
        Inherits Panel
        Implements ISupportInitialize

        Private Const StripHeight As Integer = 23
        Private _selectedTab As UITabPage
        Private _showTabs As Boolean = True

        Public Sub New()
            Padding = New Padding(0, StripHeight, 0, 0)
        End Sub

        Public ReadOnly Property TabPages As New UITabPageCollection
        ''' <summary>
        ''' PageBorder, TabStripOffset and UseThemes are stored and never read in this stub, so none
        ''' of them changes the layout or the look, unlike the Janus tab control, which applies
        ''' them.
        ''' </summary>
        Public Property PageBorder As PageBorder
        Public Property TabStripOffset As Integer
        Public Property UseThemes As Boolean

        Public Property ShowTabs As Boolean
            Get
                Return _showTabs
            End Get
            Set(ByVal value As Boolean)
                _showTabs = value
                Padding = New Padding(0, If(value, StripHeight, 0), 0, 0)
                Invalidate()
            End Set
        End Property

        Public Property SelectedTab As UITabPage
            Get
                Return If(_selectedTab, If(TabPages.Count > 0, TabPages(0), Nothing))
            End Get
            Set(ByVal value As UITabPage)
                _selectedTab = value
                For Each page As UITabPage In TabPages
                    page.Visible = page Is value
                Next
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Each caption gets a fixed 100-pixel slot from the left, whatever its text, so page 2
        ''' spans x 200 to 299. OnPaint draws it as plain text, bold when selected, whereas the
        ''' Janus control draws themed tabs.
        ''' </summary>
        Private Function CaptionBounds(ByVal index As Integer) As Rectangle
            Return New Rectangle(index * 100, 0, 100, StripHeight)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not ShowTabs Then Return
            For i As Integer = 0 To TabPages.Count - 1
                Dim style As FontStyle = If(TabPages(i) Is SelectedTab, FontStyle.Bold, FontStyle.Regular)
                Using captionFont As New Font(Font, style)
                    TextRenderer.DrawText(e.Graphics, TabPages(i).Text, captionFont, CaptionBounds(i), ForeColor)
                End Using
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not ShowTabs Then Return
            For i As Integer = 0 To TabPages.Count - 1
                If CaptionBounds(i).Contains(e.Location) Then SelectedTab = TabPages(i)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UITabPageCollection
        Inherits List(Of UITabPage)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UITabPage
            Get
                Return Find(Function(page) page.Key = key)
            End Get
        End Property
    End Class

    Public Class UITabPage
        Inherits Panel

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub

        Public Property Key As String
        Public ReadOnly Property PanelFormatStyle As New Janus.Windows.UI.FormatStyle

        Public Property Selected As Boolean
            Get
                Return CType(Parent, UITab).SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value Then CType(Parent, UITab).SelectedTab = Me
            End Set
        End Property
    End Class

End Namespace

Namespace Janus.Windows.EditControls

    Public Enum ButtonStyle
        Normal
        DropDown
    End Enum

    Public Enum TextAlignment
        Center
        Far
    End Enum

    Public Enum FrameStyle
        GroupBox
        None
    End Enum

    Public Enum BackgroundStyle
        Gradient
    End Enum

    ''' <summary>A button; in DropDown style a click shows its DropDownContextMenu below it.</summary>
    Public Class UIButton
        Inherits Button

        Private _icon As Icon

        ''' <summary>
        ''' ShowFocusRectangle, UseThemes and VisualStyle are stored and never read in this stub, so
        ''' the button keeps the standard Windows Forms look, whereas the Janus button applies them
        ''' when drawing.
        ''' </summary>
        Public Property ButtonStyle As ButtonStyle
        Public Property DropDownContextMenu As Janus.Windows.UI.CommandBars.UIContextMenu
        Public Property ShowFocusRectangle As Boolean
        Public Property UseThemes As Boolean
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle

        Public Property Icon As Icon
            Get
                Return _icon
            End Get
            Set(ByVal value As Icon)
                _icon = value
                Image = value.ToBitmap
                ImageAlign = ContentAlignment.MiddleLeft
            End Set
        End Property

        Public Property TextHorizontalAlignment As TextAlignment
            Get
                Return If(TextAlign = ContentAlignment.MiddleRight, TextAlignment.Far, TextAlignment.Center)
            End Get
            Set(ByVal value As TextAlignment)
                TextAlign = If(value = TextAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If ButtonStyle = ButtonStyle.DropDown AndAlso DropDownContextMenu IsNot Nothing Then
                DropDownContextMenu.Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub
    End Class

    Public Class UICheckBox
        Inherits CheckBox
    End Class

    Public Class UIProgressBar
        Inherits ProgressBar

        ''' <summary>
        ''' UseThemes and VisualStyle are stored and never read in this stub, so the bar looks like
        ''' a plain Windows Forms ProgressBar rather than taking the Janus visual style.
        ''' </summary>
        Public Property UseThemes As Boolean
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class

    ''' <summary>A panel with an etched frame unless FrameStyle is None.</summary>
    Public Class UIGroupBox
        Inherits Panel
        Implements ISupportInitialize

        ''' <summary>
        ''' UseThemes, BackgroundStyle and FormatStyle are stored and never read in this stub, and
        ''' OnPaint draws only an etched border with no caption, whereas the Janus group box shows
        ''' its Text in the frame and paints the chosen background.
        ''' </summary>
        Public Property UseThemes As Boolean
        Public Property FrameStyle As FrameStyle
        Public Property BackgroundStyle As BackgroundStyle
        Public ReadOnly Property FormatStyle As New Janus.Windows.UI.FormatStyle

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If FrameStyle <> FrameStyle.None Then ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Etched)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.GridEX

    Public Enum TextAlignment
        Near
        Far
    End Enum

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    Public Enum EditButtonStyle
        NoButton
        Ellipsis
    End Enum

    ''' <summary>A text box; with the Ellipsis style a "..." button at its right raises ButtonClick.</summary>
    Public Class EditBox
        Inherits UserControl

        Private ReadOnly textBox As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly ellipsisButton As New Button With {.Text = "...", .Font = New Font(FontFamily.GenericSansSerif, 6.0F), .Dock = DockStyle.Right, .Width = 30, .Visible = False}

        Public Event ButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Controls.Add(textBox)
            Controls.Add(ellipsisButton)
            AddHandler textBox.KeyUp, Sub(sender, e) OnKeyUp(e)
            AddHandler ellipsisButton.Click, Sub() RaiseEvent ButtonClick(Me, EventArgs.Empty)
        End Sub

        Public Overrides Property Text As String
            Get
                Return textBox.Text
            End Get
            Set(ByVal value As String)
                textBox.Text = value
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return textBox.SelectionStart
            End Get
            Set(ByVal value As Integer)
                textBox.SelectionStart = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return textBox.PasswordChar
            End Get
            Set(ByVal value As Char)
                textBox.PasswordChar = value
            End Set
        End Property

        Public Property ButtonStyle As EditButtonStyle
            Get
                Return If(ellipsisButton.Visible, EditButtonStyle.Ellipsis, EditButtonStyle.NoButton)
            End Get
            Set(ByVal value As EditButtonStyle)
                ellipsisButton.Visible = (value = EditButtonStyle.Ellipsis)
            End Set
        End Property

        Public Property TextAlignment As Janus.Windows.GridEX.TextAlignment
            Get
                Return If(textBox.TextAlign = HorizontalAlignment.Right, Janus.Windows.GridEX.TextAlignment.Far, Janus.Windows.GridEX.TextAlignment.Near)
            End Get
            Set(ByVal value As Janus.Windows.GridEX.TextAlignment)
                textBox.TextAlign = If(value = Janus.Windows.GridEX.TextAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left)
            End Set
        End Property
    End Class

End Namespace
