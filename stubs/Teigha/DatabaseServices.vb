' Stand-in for the CAD host's LISP value types (BricsCAD: Teigha.DatabaseServices, AutoCAD: Autodesk.AutoCAD.DatabaseServices).
' Only the members the plug-in and the stand-in host call.
Namespace DatabaseServices

    ''' <summary>One LISP value: a type code (5001 real, 5005 text, 5009 point, 5019 nil, ...) and its value.</summary>
    Public Structure TypedValue
        Public ReadOnly TypeCode As Short
        Public ReadOnly Value As Object

        Public Sub New(typeCode As Short, Optional value As Object = Nothing)
            Me.TypeCode = typeCode
            Me.Value = value
        End Sub
    End Structure

    ''' <summary>A sequence of LISP values, as passed to and returned from a LISP function.</summary>
    Public Class ResultBuffer
        Private ReadOnly values As New List(Of TypedValue)

        Public Sub New(ParamArray values As TypedValue())
            Me.values.AddRange(values)
        End Sub

        Public Sub Add(value As TypedValue)
            values.Add(value)
        End Sub

        Public Function AsArray() As TypedValue()
            Return values.ToArray()
        End Function
    End Class

End Namespace
