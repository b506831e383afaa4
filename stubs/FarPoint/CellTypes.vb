' Stands in for FarPoint Spread's cell types (FarPoint.Win.Spread.CellType) and InputMan's GcTextBoxCellType
' (GrapeCity.Win.Spread.InputMan.CellType). They hold settings; FpSpread and the printer draw and edit by type.
Namespace FarPoint.Win.Spread.CellType
    Public MustInherit Class BaseCellType
        ''' <summary>The text shown for a value.</summary>
        Public Overridable Function Format(value As Object) As String
            Return If(value Is Nothing, "", Convert.ToString(value))
        End Function
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property MaxLength As Integer = 255
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class RichTextCellType
        Inherits BaseCellType
        Public Property [ReadOnly] As Boolean
        Private Shared ReadOnly Plain As New Dictionary(Of String, String)

        ''' <summary>The plain text of an RTF value (remembered, since painting asks often).</summary>
        Public Overrides Function Format(value As Object) As String
            Dim s = MyBase.Format(value)
            If Not s.StartsWith("{\rtf") Then Return s
            Dim text As String = Nothing
            If Plain.TryGetValue(s, text) Then Return text
            Try
                Using box As New RichTextBox()
                    box.Rtf = s
                    text = box.Text
                End Using
            Catch ex As Exception
                text = s
            End Try
            If Plain.Count > 5000 Then Plain.Clear()
            Plain(s) = text
            Return text
        End Function
    End Class

    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As FarPoint.Win.RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer

        Public Overrides Function Format(value As Object) As String
            Return ""
        End Function
    End Class

    Public Class CheckBoxPicture
        Public Property [False] As Image
        Public Property FalseDisabled As Image
        Public Property FalsePressed As Image
        Public Property [True] As Image
        Public Property TrueDisabled As Image
        Public Property TruePressed As Image
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public ReadOnly Property Picture As New CheckBoxPicture

        Public Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = Convert.ToString(value).Trim()
            Return s = "1" OrElse String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function Format(value As Object) As String
            Return If(IsChecked(value), "True", "False")
        End Function
    End Class

    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property Calendar As System.Globalization.Calendar
        Public Property CalendarSurroundingDaysColor As Color
        Public Property MaximumTime As TimeSpan
        Public Property TimeDefault As Date
        Public Property DateTimeFormat As DateTimeFormat
        Public Property UserDefinedFormat As String

        Public Overrides Function Format(value As Object) As String
            If TypeOf value Is Date Then
                Dim d = CDate(value)
                Select Case DateTimeFormat
                    Case DateTimeFormat.UserDefined : Return d.ToString(UserDefinedFormat)
                    Case DateTimeFormat.TimeOnly : Return d.ToShortTimeString()
                    Case DateTimeFormat.LongDate : Return d.ToLongDateString()
                    Case DateTimeFormat.ShortDateWithTime : Return d.ToString("g")
                    Case Else : Return d.ToShortDateString()
                End Select
            End If
            Return MyBase.Format(value)
        End Function
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property AllowEditorVerticalAlign As Boolean
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign
        Public Property Items As String() = {}
    End Class
End Namespace

Namespace GrapeCity.Win.Spread.InputMan.CellType
    Public Class ShortcutDictionaryEntry
        Public ReadOnly Property Key As Keys
        Public ReadOnly Property Action As String

        Public Sub New(key As Keys, action As String)
            Me.Key = key
            Me.Action = action
        End Sub
    End Class

    Public Class ShortcutDictionary
        Inherits List(Of ShortcutDictionaryEntry)

        Public Overloads Sub AddRange(ParamArray entries As ShortcutDictionaryEntry())
            MyBase.AddRange(entries)
        End Sub
    End Class

    Public Class GcTextBoxCellType
        Inherits FarPoint.Win.Spread.CellType.BaseCellType
        ''' <summary>
        ''' CellPainter never draws this image, unlike InputMan, which shows it behind the text.
        ''' </summary>
        Public Property BackgroundImage As FarPoint.Win.Picture
        Public Property ClearCollection As Boolean
        Public Property Multiline As Boolean
        ''' <summary>
        ''' Shortcut entries are only kept; pressing a listed key runs no action here, while
        ''' InputMan performs the named action.
        ''' </summary>
        Public ReadOnly Property ShortcutKeys As New ShortcutDictionary
        Public Property WrapMode As WrapMode = WrapMode.WordWrap
        Public Property [ReadOnly] As Boolean
        Public Property ScrollBars As ScrollBars
    End Class
End Namespace
