' Stand-in for DevComponents DotNetBar, a commercial WinForms control library that no package registry serves.
' It holds only the types and members that 003_solvirio's designers and code call; plain WinForms controls do the work.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        [Default]
        Square
        Rounded
    End Enum

    Public Enum eShortcut
        None
        AltDown
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBorder
        PanelBackground
        PanelBackground2
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Windows7
    End Enum

    ''' <summary>Look of an element; the stand-in keeps the values only.</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property BackColor As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
    End Class

    ''' <summary>Balloon help for a control, shown with a WinForms balloon ToolTip.</summary>
    Public Class BalloonTip
        Inherits Component
        Private ReadOnly captions As New Dictionary(Of Control, String)
        Private ReadOnly texts As New Dictionary(Of Control, String)
        Private ReadOnly tip As New ToolTip With {.IsBalloon = True}

        Public Sub SetBalloonCaption(ByVal c As Control, ByVal caption As String)
            captions(c) = caption
        End Sub

        Public Sub SetBalloonText(ByVal c As Control, ByVal text As String)
            texts(c) = text
        End Sub

        Public Sub ShowBalloon(ByVal c As Control)
            Dim caption As String = "", text As String = ""
            captions.TryGetValue(c, caption)
            texts.TryGetValue(c, text)
            tip.ToolTipTitle = caption
            tip.Show(If(text = "", " ", text), c, c.Width \ 2, c.Height, 5000)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Validator

    Public Enum eHighlightColor
        None = 0
        Red
        Blue
        Green
        Orange
        Custom
    End Enum

    ''' <summary>Draws a coloured frame around the controls given a colour, on their container.</summary>
    Public Class Highlighter
        Inherits Component
        Private ReadOnly colors As New Dictionary(Of Control, eHighlightColor)
        Private ReadOnly onFocus As New Dictionary(Of Control, Boolean)
        Private _container As Control

        Public Property LicenseKey As String

        Public Property ContainerControl As Control
            Get
                Return _container
            End Get
            Set(ByVal value As Control)
                _container = value
            End Set
        End Property

        Public Sub SetHighlightOnFocus(ByVal c As Control, ByVal value As Boolean)
            onFocus(c) = value
        End Sub

        Public Sub SetHighlightColor(ByVal c As Control, ByVal color As eHighlightColor)
            Dim had As Boolean = colors.ContainsKey(c)
            colors(c) = color
            If c.Parent IsNot Nothing And Not had Then AddHandler c.Parent.Paint, AddressOf paintParent
            UpdateHighlights()
        End Sub

        Public Function GetHighlightColor(ByVal c As Control) As eHighlightColor
            Dim color As eHighlightColor
            colors.TryGetValue(c, color)
            Return color
        End Function

        Public Sub UpdateHighlights()
            For Each c As Control In colors.Keys
                If c.Parent IsNot Nothing Then c.Parent.Invalidate()
            Next
        End Sub

        Private Sub paintParent(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each kv As KeyValuePair(Of Control, eHighlightColor) In colors
                If kv.Key.Parent Is sender And kv.Value <> eHighlightColor.None And kv.Key.Visible Then
                    Dim pen As Color = If(kv.Value = eHighlightColor.Red, Color.Red, If(kv.Value = eHighlightColor.Green, Color.Green, Color.Blue))
                    Dim r As Rectangle = kv.Key.Bounds
                    r.Inflate(2, 2)
                    Using p As New Pen(pen, 2)
                        e.Graphics.DrawRectangle(p, r)
                    End Using
                End If
            Next
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A TextBox with a styled border.</summary>
    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
    End Class

    ''' <summary>A coloured bar that shows a message, an options link and a close button.</summary>
    Public Class WarningBox
        Inherits Panel
        Private ReadOnly label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly options As New LinkLabel With {.AutoSize = True}
        Private ReadOnly closeButton As New Button With {.Dock = DockStyle.Right, .Width = 24, .Text = "x", .FlatStyle = FlatStyle.Flat}

        Public Event OptionsClick(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Controls.Add(label)
            Controls.Add(options)
            Controls.Add(closeButton)
            AddHandler options.LinkClicked, Sub() RaiseEvent OptionsClick(Me, EventArgs.Empty)
            AddHandler closeButton.Click, Sub() Visible = False
        End Sub

        ' The options link sits at the right, centred, left of the close button.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            options.Location = New Point(If(closeButton.Visible, closeButton.Left, Width) - options.Width - 5, (Height - options.Height) \ 2)
            options.BringToFront()
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return label.Text
            End Get
            Set(ByVal value As String)
                label.Text = value
            End Set
        End Property

        Public Property OptionsText As String
            Get
                Return options.Text
            End Get
            Set(ByVal value As String)
                options.Text = value
            End Set
        End Property

        Public Property CloseButtonVisible As Boolean
            Get
                Return closeButton.Visible
            End Get
            Set(ByVal value As Boolean)
                closeButton.Visible = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>Settings of one of the input's buttons; kept only.</summary>
    Public Class InputButtonSettings
        Public Property Shortcut As DevComponents.DotNetBar.eShortcut
        Public Property Visible As Boolean
        Public Property DisplayPosition As Integer
        Public Property Image As Image
        Public Property Text As String
    End Class

    ''' <summary>Settings of the drop-down calendar; kept only.</summary>
    Public Class MonthCalendarItem
        Public Property AnnuallyMarkedDates As Date()
        Public Property MarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date
        Public Property FirstDayOfWeek As DayOfWeek
        Public Property Category As String
        Public Property CommandParameter As Object
        Public Property DayNames As String()
        Public Property Description As String
        Public Property Tag As String
        Public Property Text As String
        Public Property Tooltip As String
    End Class

    ''' <summary>A DateTimePicker whose Value may also be empty (Nothing).</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize
        Private isEmpty As Boolean

        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property ButtonClear As New InputButtonSettings
        Public ReadOnly Property ButtonCustom As New InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public ReadOnly Property MonthCalendar As New MonthCalendarItem

        Public Shadows Property Value As Date
            Get
                Return If(isEmpty, Nothing, MyBase.Value)
            End Get
            Set(ByVal v As Date)
                isEmpty = v < MinDate
                If Not isEmpty Then MyBase.Value = v
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
