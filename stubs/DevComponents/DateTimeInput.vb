' Stand-in for the DevComponents DotNetBar suite, which can't be had: DateTimeInput, a plain
' DateTimePicker (short date format) with ISupportInitialize; the popup-calendar and drop-down
' button settings the designer sets are storage.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors.DateTimeAdv

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        ''' <summary>
        ''' Only stored here: the DateTimePicker base always holds a date, while the DotNetBar
        ''' control can show an empty value when this is true.
        ''' </summary>
        Public Property AllowEmptyState As Boolean
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New BoxStyle
        Public ReadOnly Property ButtonDropDown As New DropDownButtonSettings
        Public ReadOnly Property MonthCalendar As New CalendarSettings

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DropDownButtonSettings
        Public Property Shortcut As eShortcut
        Public Property Visible As Boolean = True
    End Class

    Public Class CalendarSettings
        Public ReadOnly Property BackgroundStyle As New BoxStyle
        Public ReadOnly Property CommandsBackgroundStyle As New BoxStyle
        Public ReadOnly Property NavigationBackgroundStyle As New BoxStyle
        Public Property CalendarDimensions As Size = New Size(1, 1)
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date
    End Class

End Namespace
