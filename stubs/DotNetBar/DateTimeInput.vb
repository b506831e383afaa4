' Stands in for DevComponents.Editors.DateTimeAdv.DateTimeInput: a DateTimePicker that can also be empty
' (IsEmpty; Value reads as Nothing then), with DotNetBar's Format names and its calendar and drop-down button settings.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors.DateTimeAdv

    ' Settings of the drop-down calendar; hiding it leaves an up-down time/date field.
    Public Class MonthCalendarItem
        Private ReadOnly owner As DateTimeInput
        Private shown As Boolean = True

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
        Public Property CalendarDimensions As Size = New Size(1, 1)
        ''' <summary>
        ''' The stub opens the native WinForms calendar, so ClearButtonVisible, TodayButtonVisible,
        ''' CalendarDimensions and DisplayMonth have no effect here. DotNetBar's own popup calendar
        ''' shows its Clear and Today buttons and as many months as these settings ask for.
        ''' </summary>
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date

        Friend Sub New(owner As DateTimeInput)
            Me.owner = owner
        End Sub

        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(value As Boolean)
                shown = value
                owner.ApplyDisplay()
            End Set
        End Property
    End Class

    ' The drop-down button; without it the field is edited with up-down arrows.
    Public Class InputButtonSettings
        Private ReadOnly owner As DateTimeInput
        Private shown As Boolean

        Public Property Shortcut As eShortcut

        Friend Sub New(owner As DateTimeInput)
            Me.owner = owner
        End Sub

        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(value As Boolean)
                shown = value
                owner.ApplyDisplay()
            End Set
        End Property
    End Class

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private empty As Boolean = True
        Private fmt As eDateTimePickerFormat = CType(DateTimePickerFormat.Short, eDateTimePickerFormat)
        Private fmtText As String

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property MonthCalendar As MonthCalendarItem
        Public ReadOnly Property ButtonDropDown As InputButtonSettings
        ''' <summary>
        ''' IsPopupCalendarOpen is a plain stored flag in this stub: setting it opens nothing and it
        ''' does not follow the drop-down. In DotNetBar, setting it opens or closes the popup
        ''' calendar.
        ''' </summary>
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property AutoAdvance As Boolean
        ''' <summary>
        ''' AllowEmptyState is stored but never consulted, so the input can always be emptied in
        ''' this stub. DotNetBar uses it to decide whether the empty state is allowed at all.
        ''' </summary>
        Public Property AllowEmptyState As Boolean = True
        Public Property TimeSelectorTimeFormat As eTimeSelectorFormat
        Public Property TimeSelectorType As eTimeSelectorType

        Public Sub New()
            MonthCalendar = New MonthCalendarItem(Me)
            ButtonDropDown = New InputButtonSettings(Me)
            ApplyDisplay()
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return empty
            End Get
        End Property

        ' Nothing (or any date before MinDate) empties the input.
        Public Shadows Property Value As Date
            Get
                Return If(empty, Nothing, MyBase.Value)
            End Get
            Set(value As Date)
                Dim wasEmpty = empty
                If value < MinDate Then
                    If wasEmpty Then Return
                    empty = True
                    ApplyDisplay()
                    MyBase.OnValueChanged(EventArgs.Empty)
                    Return
                End If
                empty = False
                If wasEmpty Then ApplyDisplay()
                If MyBase.Value <> value Then
                    MyBase.Value = value
                ElseIf wasEmpty Then
                    MyBase.OnValueChanged(EventArgs.Empty)
                End If
            End Set
        End Property

        ' An empty or Nothing text empties the input, as setting Value to Nothing does.
        Public Overrides Property Text As String
            Get
                Return If(empty, "", MyBase.Text)
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Me.Value = Nothing Else MyBase.Text = value
            End Set
        End Property

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return fmt
            End Get
            Set(value As eDateTimePickerFormat)
                fmt = value
                ApplyDisplay()
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return fmtText
            End Get
            Set(value As String)
                fmtText = value
                ApplyDisplay()
            End Set
        End Property

        ' An empty input shows a blank field; a time-only or button-less input uses up-down arrows.
        Friend Sub ApplyDisplay()
            If empty Then
                MyBase.Format = DateTimePickerFormat.Custom
                MyBase.CustomFormat = " "
            Else
                MyBase.Format = CType(fmt, DateTimePickerFormat)
                MyBase.CustomFormat = fmtText
            End If
            If MonthCalendar IsNot Nothing AndAlso ButtonDropDown IsNot Nothing Then
                ShowUpDown = fmt = eDateTimePickerFormat.Time OrElse Not (MonthCalendar.Visible AndAlso ButtonDropDown.Visible)
            End If
        End Sub

        ' A value picked or typed by the user fills an empty input.
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If empty Then
                empty = False
                ApplyDisplay()
            End If
            MyBase.OnValueChanged(e)
        End Sub

        ' Typing a digit, an arrow or a click into an empty input fills it with now, to be edited.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If empty AndAlso ((e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9) OrElse (e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9) OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then Me.Value = Date.Now
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If empty Then Me.Value = Date.Now
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnCloseUp(e As EventArgs)
            MyBase.OnCloseUp(e)
            If empty Then OnValueChanged(EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
