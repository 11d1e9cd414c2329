' Stand-in for the cell types of FarPoint Spread for Windows Forms (namespace
' FarPoint.Win.Spread.CellType, assembly FarPoint.Win.Spread) and for the text cell type of the
' GrapeCity SPREAD InputMan plug-in (GrapeCity.Win.Spread.InputMan.CellType).
' Written from the program's calls only. A cell type decides how a value shows as text, how typed
' text becomes a value, and which editor the grid opens. The header renderers are kept but unused.
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Common base of every cell type.</summary>
    Public MustInherit Class BaseCellType

        ''' <summary>Text shown for a value.</summary>
        Friend Overridable Function Format(ByVal value As Object) As String
            If value Is Nothing Then Return ""
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>Value for typed text; False when the text is not acceptable.</summary>
        Friend Overridable Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            value = text
            Return True
        End Function

        ''' <summary>Whether a typed character is accepted by the editor.</summary>
        Friend Overridable Function AcceptsChar(ByVal ch As Char) As Boolean
            Return True
        End Function
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String = ""
        Public Property ButtonColor2 As Color
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property Caption As String = ""
        Public Property TextAlign As FarPoint.Win.ButtonTextAlign

        Friend Overrides Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            Dim b As Boolean
            If Boolean.TryParse(text, b) Then value = b Else value = (text = "1")
            Return True
        End Function

        Friend Shared Function IsChecked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            If Boolean.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), b) Then Return b
            Dim d As Double
            Return Double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), d) AndAlso d <> 0
        End Function
    End Class

    ''' <summary>Drop-down list cell; the user picks one of Items.</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
    End Class

    ''' <summary>
    ''' Only ShortDate and UserDefined are declared here. FarPoint's DateTimeFormat also has formats
    ''' such as LongDate and TimeOnly, so the numbers behind these two need not match the library's
    ''' values.
    ''' </summary>
    Public Enum DateTimeFormat
        ShortDate
        UserDefined
    End Enum

    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property DateTimeFormat As DateTimeFormat = DateTimeFormat.ShortDate
        Public Property UserDefinedFormat As String = ""

        Private Function Pattern() As String
            If DateTimeFormat = DateTimeFormat.UserDefined AndAlso UserDefinedFormat <> "" Then Return UserDefinedFormat
            Return "d"
        End Function

        Friend Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing Then Return ""
            If TypeOf value Is DateTime Then Return CDate(value).ToString(Pattern(), CultureInfo.CurrentCulture)
            Dim d As DateTime
            Dim s As String = Convert.ToString(value, CultureInfo.CurrentCulture)
            If s.Trim() <> "" AndAlso (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse
                                      DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d)) Then
                Return d.ToString(Pattern(), CultureInfo.CurrentCulture)
            End If
            Return s
        End Function

        Friend Overrides Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            If text.Trim() = "" Then value = Nothing : Return True
            Dim d As DateTime
            If DateTime.TryParseExact(text.Trim(), Pattern(), CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse
               DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                value = d
                Return True
            End If
            Return False
        End Function
    End Class

    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property FixedPoint As Boolean = True
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property MinimumValue As Double = -99999999999999.0

        Friend Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing Then Return ""
            Dim d As Double
            Dim s As String = Convert.ToString(value, CultureInfo.CurrentCulture)
            If FixedPoint AndAlso Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
                Return d.ToString("F" & DecimalPlaces.ToString(CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
            End If
            Return s
        End Function

        Friend Overrides Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            If text.Trim() = "" Then value = Nothing : Return True
            Dim d As Double
            If Not Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return False
            If d < MinimumValue OrElse d > MaximumValue Then Return False
            value = Math.Round(d, Math.Max(0, Math.Min(15, DecimalPlaces)))
            Return True
        End Function

        Friend Overrides Function AcceptsChar(ByVal ch As Char) As Boolean
            Return Char.IsDigit(ch) OrElse ch = "."c OrElse ch = "-"c OrElse ch = "+"c OrElse ch = ","c
        End Function
    End Class

    Public Class EnhancedColumnHeaderRenderer
        Public Property ActiveBackgroundColor As Color
        Public Property BackColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Name As String
        Public Property RightToLeft As RightToLeft
        Public Property TextRotationAngle As Double
    End Class

    Public Class EnhancedRowHeaderRenderer
        Public Property BackColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Name As String
        Public Property RightToLeft As RightToLeft
        Public Property TextRotationAngle As Double
    End Class

    Public Class GradientHeaderRenderer
        Public Property ActiveBottomColor As Color
        Public Property ActiveTopColor As Color
        Public Property BackColor As Color
        Public Property BottomColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Mode As Drawing2D.LinearGradientMode
        Public Property Name As String
        Public Property RightToLeft As RightToLeft
        Public Property SelectionBottomColor As Color
        Public Property SelectionTopColor As Color
        Public Property TextRotationAngle As Double
        Public Property TopColor As Color
    End Class

End Namespace

Namespace GrapeCity.Win.Spread.InputMan.CellType

    Public Enum EllipsisMode
        None
        EllipsisEnd
    End Enum

    Public Enum WrapMode
        NoWrap
        CharWrap
    End Enum

    ''' <summary>Text cell type with ellipsis, wrapping and an input filter (FormatString).</summary>
    Public Class GcTextBoxCellType
        Inherits FarPoint.Win.Spread.CellType.BaseCellType
        Public Property Ellipsis As EllipsisMode = EllipsisMode.None
        Public Property EllipsisString As String = "..."
        Public Property FormatString As String = ""
        Public Property Multiline As Boolean
        Public Property WrapMode As WrapMode = WrapMode.NoWrap

        ' FormatString letters taken: A upper-case, a lower-case, 9 digits, # digits and number
        ' signs, @ symbols, all half-width. Other letters are not filtered.
        Friend Overrides Function AcceptsChar(ByVal ch As Char) As Boolean
            If String.IsNullOrEmpty(FormatString) OrElse Char.IsControl(ch) Then Return True
            If FormatString.IndexOfAny("Aa9#@".ToCharArray()) < 0 Then Return True
            For Each f As Char In FormatString
                Select Case f
                    Case "A"c : If ch >= "A"c AndAlso ch <= "Z"c Then Return True
                    Case "a"c : If ch >= "a"c AndAlso ch <= "z"c Then Return True
                    Case "9"c : If ch >= "0"c AndAlso ch <= "9"c Then Return True
                    Case "#"c : If (ch >= "0"c AndAlso ch <= "9"c) OrElse "+-,.".IndexOf(ch) >= 0 Then Return True
                    Case "@"c : If AscW(ch) >= &H20 AndAlso AscW(ch) <= &H7E AndAlso Not Char.IsLetterOrDigit(ch) Then Return True
                End Select
            Next
            Return False
        End Function
    End Class

End Namespace
