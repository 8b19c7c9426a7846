' Stand-in for the Toolbox library's NumericTextBox: it reads and writes a TextBox's text as a number, plain
' decimals to Precision places or architectural feet and inches to 1/Precision inch, checks it against
' MinValue and, with ErrMsgShow set, shows a message when the user leaves the box holding an invalid value.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class NumericTextBox

    Public Enum NumberFormat
        [Decimal]
        Architecture
    End Enum

    Private ReadOnly box As TextBox

    Public Property Precision As Integer = 2
    Public Property Format As NumberFormat = NumberFormat.Decimal
    Public Property MinValue As Double = Double.MinValue
    Public Property ErrMsgShow As Boolean

    Public Sub New(box As TextBox)
        Me.box = box
        AddHandler box.Leave, AddressOf BoxLeave
    End Sub

    ''' <summary>The number in the box (0 when the text is not a number); setting it writes it formatted.</summary>
    Public Property Value As Double
        Get
            Dim v As Double
            TryParse(box.Text, v)
            Return v
        End Get
        Set(v As Double)
            If Format = NumberFormat.Architecture Then
                box.Text = Commons4.LengthToArchitecture(v, True, True, Precision, False, False)
            Else
                box.Text = v.ToString("F" & Precision, CultureInfo.InvariantCulture)
            End If
        End Set
    End Property

    Public Function IsValid() As Boolean
        Dim v As Double
        Return TryParse(box.Text, v) AndAlso v >= MinValue
    End Function

    Private Sub BoxLeave(sender As Object, e As EventArgs)
        If IsValid() Then
            Value = Value
        ElseIf ErrMsgShow Then
            MessageBox.Show("Enter a number not below " & MinValue.ToString(CultureInfo.InvariantCulture) & ".", "Invalid value")
        End If
    End Sub

    ''' <summary>Reads a plain number, or with the Architecture format also 12'-6 1/2", 6 1/2", 1/2" or 12'.</summary>
    Private Function TryParse(text As String, ByRef v As Double) As Boolean
        text = text.Trim()
        If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return True
        If Format <> NumberFormat.Architecture Then Return False
        Dim m = Regex.Match(text, "^(-)?\s*(?:(\d+(?:\.\d+)?)')?\s*-?\s*(\d+(?:\.\d+)?(?![\d./]))?\s*(?:(\d+)/(\d+))?\s*""?$")
        If Not m.Success OrElse Not (m.Groups(2).Success OrElse m.Groups(3).Success OrElse m.Groups(4).Success) Then Return False
        If m.Groups(5).Success AndAlso m.Groups(5).Value.Trim("0"c) = "" Then Return False
        v = Val(m.Groups(2).Value) * 12 + Val(m.Groups(3).Value)
        If m.Groups(4).Success Then v += Val(m.Groups(4).Value) / Val(m.Groups(5).Value)
        If m.Groups(1).Success Then v = -v
        Return True
    End Function

End Class
