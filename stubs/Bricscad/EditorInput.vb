' Stand-in for the CAD host's command line (BricsCAD: Bricscad.EditorInput, AutoCAD: Autodesk.AutoCAD.EditorInput).
' GetPoint prints its prompt and reads one line of standard input: "x,y,z" or "x,y" is a point,
' an empty line is Enter, "cancel" or the end of input cancels.
Namespace EditorInput

    Public Enum PromptStatus
        None
        OK
        Cancel
    End Enum

    Public Class PromptPointOptions
        Public Property Message As String
        Public Property AllowNone As Boolean
        Public Property UseBasePoint As Boolean
        Public Property BasePoint As Point3d

        Public Sub New(message As String)
            Me.Message = message
        End Sub
    End Class

    Public Class PromptPointResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property Value As Point3d

        Friend Sub New(status As PromptStatus, Optional value As Point3d = Nothing)
            Me.Status = status
            Me.Value = value
        End Sub
    End Class

    Public Class Editor
        Public Function GetPoint(options As PromptPointOptions) As PromptPointResult
            Do
                Console.WriteLine(options.Message)
                Dim line = Console.ReadLine()
                If line Is Nothing OrElse line.Trim().ToLowerInvariant() = "cancel" Then Return New PromptPointResult(PromptStatus.Cancel)
                If line.Trim() = "" Then
                    If options.AllowNone Then Return New PromptPointResult(PromptStatus.None)
                    Continue Do
                End If
                Dim c(2) As Double
                Dim parts = line.Split(","c)
                If parts.Length >= 2 AndAlso parts.Length <= 3 AndAlso Enumerable.Range(0, parts.Length).All(
                    Function(i) Double.TryParse(parts(i), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, c(i))) Then
                    Return New PromptPointResult(PromptStatus.OK, New Point3d(c(0), c(1), c(2)))
                End If
                Console.WriteLine("Invalid point.")
            Loop
        End Function
    End Class

End Namespace
