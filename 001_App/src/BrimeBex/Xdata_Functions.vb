Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Namespace BrimeBex
Public Module Xdata_Functions

    ''' <summary>
    ''' Turns a table into the LISP list returned to the script, one value per element: a list of
    ''' points (or any list) as a nested list, Nothing or False as nil, True as T, and integers,
    ''' reals, text and points as themselves.
    ''' </summary>
    Public Function ResultBufferFromTable(table() As Object) As ResultBuffer
        Dim rb As New ResultBuffer
        For Each item In table
            AddLispValue(rb, item)
        Next
        Return rb
    End Function

    Private Sub AddLispValue(rb As ResultBuffer, item As Object)
        If item Is Nothing OrElse Equals(item, False) Then
            rb.Add(New TypedValue(5019))
        ElseIf Equals(item, True) Then
            rb.Add(New TypedValue(5021))
        ElseIf TypeOf item Is Integer Then
            rb.Add(New TypedValue(5010, item))
        ElseIf TypeOf item Is Double Then
            rb.Add(New TypedValue(5001, item))
        ElseIf TypeOf item Is String Then
            rb.Add(New TypedValue(5005, item))
        ElseIf TypeOf item Is Point3d Then
            rb.Add(New TypedValue(5009, item))
        ElseIf TypeOf item Is IEnumerable Then
            rb.Add(New TypedValue(5016))
            For Each element In DirectCast(item, IEnumerable)
                AddLispValue(rb, element)
            Next
            rb.Add(New TypedValue(5017))
        Else
            Throw New ArgumentException("No LISP value for " & item.GetType().Name)
        End If
    End Sub

End Module
End Namespace
