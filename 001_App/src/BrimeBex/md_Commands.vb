' Two LISP-callable functions collect catenary input through SagLengthForm and return it to LISP
' as a result buffer built by Xdata_Functions.ResultBufferFromTable from an ordered object array.
' The ALT variant uses the form's shared PickPoints flow and zero-fills the argument slots. The
' main variant shows a form instance modally, reads the chosen argument type and values, and saves
' them to My.Settings. Span points, source points, run count and sag-line flags come from shared
' SagLengthForm members, so they reflect whatever the form last stored there.
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports App.Startup
Imports App.Text

Namespace BrimeBex
Public Class md_Commands

    ''' <summary>
    ''' CInt of these members fills the table's third slot, so reordering them changes the numbers
    ''' LISP receives.
    ''' </summary>
    Public Enum ArgumentType
        Length
        Sag
        InclineSag
        Point
        Tension
        ThermalSag
    End Enum

#Region "Primary Functionality"

    <LispFunctionAttribute("l+GetCatenaryInputALT")>
    Public Shared Function lisp_GetCatenaryALT(args As ResultBuffer) As Object

        Dim Start As Boolean
        If Not args Is Nothing Then
            Dim parray() As TypedValue = args.AsArray
            ' An absent, empty or non-boolean first argument leaves Start False, because the empty
            ' Catch swallows both index and conversion errors.
            Try : Start = CBool(parray(0).Value) : Catch : End Try
        End If

        Select Case SagLengthForm.PickPoints(Start)
            Case DialogResult.OK
                ' The LISP caller reads this array by position: it has 12 slots, one fewer than
                ' the main function's table, which adds DrawOneFourthSagLines.
                Return Xdata_Functions.ResultBufferFromTable(New Object() {
                                SagLengthForm.SpanPoints, 'P1 Point
                                SagLengthForm.OtherPoints, 'P2 Point
                                0, 'Argument Type: 0 Length, 1 Sag, 2 Incline/Sag, 3 Point in Space, 4 Tension, 5 Thermal Sag
                                0, 'Argument Value
                                0,
                                0,
                                0,
                                0,
                                SagLengthForm.SourcePoints,
                                SagLengthForm.OtherSourcePoints,
                                SagLengthForm.CommandRunCount,
                                SagLengthForm.DrawSagLines})
            Case Else
                Return New TypedValue(5019) 'Lisp nil 
        End Select

    End Function

    <LispFunctionAttribute("l+GetCatenaryInput")>
    Public Shared Function lisp_GetCatenary(args As ResultBuffer) As Object

        Dim Start, Architectural As Boolean
        If Not args Is Nothing Then
            Dim parray() As TypedValue = args.AsArray
            Try : Start = CBool(parray(0).Value) : Catch : End Try
            ' Each argument is converted inside its own Try, so a bad second argument still keeps
            ' a valid Start.
            Try : Architectural = CBool(parray(1).Value) : Catch : End Try
        End If

        Dim f As New SagLengthForm

        With f
            .CountRuns = Start
            .UseArchitectureUnits = Architectural

            .CustomIcon = .Icon



            Select Case Bricscad.ApplicationServices.Application.ShowModalDialog(f)
                Case DialogResult.OK

                    ' A local copy lets the returned type be substituted without changing the
                    ' form's own selection.
                    Dim DialogArgumentType = .SelectedArgumentType
                    If .SelectedArgumentType = ArgumentType.ThermalSag Then DialogArgumentType = ArgumentType.InclineSag 'reset thermal and temp for redraw

                    Dim myTable() As Object = New Object() {
                        SagLengthForm.SpanPoints, 'P1 Point
                        SagLengthForm.OtherPoints, 'P2 Point
                        CInt(DialogArgumentType), 'Argument Type: 0 Length, 1 Sag, 2 Incline/Sag, 3 Point in Space, 4 Tension, 5 thermal/temp
                        .ArgumentValue, 'Argument Value
                        .LineCount,
                        .Increment,
                        .Diameter,
                        CInt(.OtherArgumentType),
                        SagLengthForm.SourcePoints,
                        SagLengthForm.OtherSourcePoints,
                        SagLengthForm.CommandRunCount,
                        SagLengthForm.DrawSagLines,
                        SagLengthForm.DrawOneFourthSagLines}

                    ' The unsubstituted selection is saved, so a ThermalSag choice is stored as 5
                    ' while the table sends 2.
                    My.Settings.ArgumentType = .SelectedArgumentType
                    My.Settings.ArgumentTypeOther = .OtherArgumentType
                    My.Settings.ArgumentValue = .ArgumentValue
                    My.Settings.NumberOfLines = .LineCount
                    My.Settings.Increment = .Increment
                    My.Settings.Diameter = .Diameter

                    My.Settings.Save()

                    Return Xdata_Functions.ResultBufferFromTable(myTable)

                Case Else

                    ' Only an explicit cancel saves Diameter and returns a value; any other non-OK
                    ' close returns nil and saves nothing.
                    If f.IsCancelled Then

                        My.Settings.Diameter = .Diameter
                        My.Settings.Save()
                        ' Code 5005 marks a string value, so LISP gets text here instead of nil.
                        Return New TypedValue(5005, StringTable.GetFragment153())

                    Else
                        Return New TypedValue(5019) 'Lisp nil 
                    End If

            End Select
        End With


    End Function


#End Region

End Class
End Namespace
