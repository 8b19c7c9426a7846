''' <summary>
''' Runs the plug-in as the CAD host does: loaded and started once (behind its licence check) before
''' any test, then called with a LISP line while the command line reads the given input lines.
''' </summary>
Friend Module TestHost

    Private started As Boolean

    ''' <summary>The message boxes shown since the last Reset, each answered at once.</summary>
    Friend Messages As MessageWatch

    ''' <summary>Clears what one command leaves to the next: the saved settings and the shared picks.</summary>
    Friend Sub Reset()
        If Not started Then Host.Load(GetType(md_Commands).Assembly.Location)
        started = True
        Messages?.Dispose()
        Messages = New MessageWatch
        My.Settings.Reset()
        SagLengthForm.SpanPoints = New List(Of Point3d)
        SagLengthForm.SourcePoints = New List(Of Point3d)
        SagLengthForm.OtherPoints = New List(Of Point3d)
        SagLengthForm.OtherSourcePoints = New List(Of Point3d)
        SagLengthForm.IsPickingOtherPoints = False
        SagLengthForm.CommandRunCount = 0
        SagLengthForm.DrawSagLines = True
    End Sub

    Friend Function Run(lispCall As String, ParamArray inputLines As String()) As String
        Feed(inputLines)
        Return Host.Evaluate(lispCall)
    End Function

    ''' <summary>Sets the lines the command line reads next.</summary>
    Friend Sub Feed(ParamArray inputLines As String())
        Console.SetIn(New IO.StringReader(String.Join(vbLf, inputLines)))
    End Sub

    ''' <summary>Once a visible form of type T is open (such as a modal dialog), acts on it as a user would.</summary>
    Friend Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                If f Is Nothing Then Return
                timer.Dispose()
                action(f)
                ' A dialog that the action left open would wait forever.
                If f.Visible Then f.Close()
            End Sub
        timer.Start()
    End Sub

End Module

''' <summary>Answers (closes) every message box shown while it lives, and counts them.</summary>
Friend Class MessageWatch
    Implements IDisposable

    Public Count As Integer
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm").ToList()
                    Count += 1
                    box.Close()
                Next
            End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
