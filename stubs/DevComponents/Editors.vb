' Stand-in for the DevComponents Editors (commercial, not available here): only the members this program uses.
Imports System.Drawing
Imports System.Globalization
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace DevComponents.Editors

    Public Enum eDateTimePickerFormat
        ''' <summary>yyyy-MM-dd.</summary>
        [Short]
        ''' <summary>CustomFormat.</summary>
        Custom
    End Enum

    Public Enum eHorizontalAlignment
        Left
        Center
        Far
    End Enum

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>Settings of the drop-down calendar (appearance only).</summary>
    Public Class MonthCalendarSettings
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date
    End Class

    ''' <summary>A date picker whose Text is the date as yyyy-MM-dd, or in CustomFormat when Format is Custom.</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private Const DefaultFormat As String = "yyyy-MM-dd"
        Private _format As eDateTimePickerFormat
        Private _customFormat As String

        Public Sub New()
            MyBase.Format = DateTimePickerFormat.Custom
            MyBase.CustomFormat = DefaultFormat
        End Sub

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As eDateTimePickerFormat)
                _format = value
                ApplyFormat()
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return _customFormat
            End Get
            Set(value As String)
                _customFormat = value
                ApplyFormat()
            End Set
        End Property

        Private Sub ApplyFormat()
            MyBase.CustomFormat = If(_format = eDateTimePickerFormat.Custom AndAlso Not String.IsNullOrEmpty(_customFormat), _customFormat, DefaultFormat)
        End Sub

        Public Overrides Property Text As String
            Get
                Return Value.ToString(MyBase.CustomFormat, CultureInfo.InvariantCulture)
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        ''' <summary>
        ''' Setting IsPopupCalendarOpen here only stores the value and opens no calendar, unlike
        ''' DotNetBar, where setting it shows or closes the drop-down calendar.
        ''' </summary>
        Public Property IsPopupCalendarOpen As Boolean
        Public Property AutoAdvance As Boolean
        Public Property AutoSelectDate As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
