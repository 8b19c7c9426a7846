' Exposes two AutoLISP functions that collect catenary input through SagLengthForm and return it
' to LISP as a list built from a fixed-order object array. Both start from a LISP nil result and
' replace it only when the dialog ends with OK. The ALT variant reads shared form properties after
' PickPoints. The main variant shows a form instance modally, returns its choices and saves them
' to settings. The array slot order is what LISP callers rely on.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Catenary

Namespace BrimeBex
Public Class md_Commands
  Public Enum ArgumentType
    Length
    Sag
    InclineSag
    Point
    Tension
    ThermalSag
  End Enum
  <Autodesk.AutoCAD.Runtime.LispFunction("l+GetCatenaryInputALT")>
  Public Shared Function lisp_GetCatenaryALT(args As ResultBuffer) As Object
    ' Type code 5019 is LISP nil, which is returned when the user does not confirm.
    Dim bReturn As Object = New TypedValue(5019)
    Dim bCountRun As Boolean
    If args IsNot Nothing Then
      Dim parameterArray() As TypedValue = args.AsArray()
      ' A missing or non-boolean first argument leaves bCountRun False.
      Try : bCountRun = CBool(parameterArray(0).Value) : Catch : End Try
    End If
    Dim iRes As DialogResult = SagLengthForm.PickPoints(bCountRun)
    If iRes = DialogResult.OK Then
      ' Slots 2–7 hold zeros because this path chooses no argument type or values; the layout
      ' matches lisp_GetCatenary except for its final element.
      bReturn = Xdata_Functions.ResultBufferFromTable(New Object() {SagLengthForm.SpanPoints, SagLengthForm.OtherPoints, 0, 0, 0, 0, 0, 0, SagLengthForm.SourcePoints, SagLengthForm.OtherSourcePoints, SagLengthForm.CommandRunCount, SagLengthForm.DrawSagLines})
    End If
    Return bReturn
  End Function
  <Autodesk.AutoCAD.Runtime.LispFunction("l+GetCatenaryInput")>
  Public Shared Function lisp_GetCatenary(args As ResultBuffer) As Object
    Dim bReturn As Object = New TypedValue(5019)
    Dim bCountRuns As Boolean
    Dim bUseArchitectureUnits As Boolean
    If args IsNot Nothing Then
      Dim parameterArray() As TypedValue = args.AsArray()
      Try
        bCountRuns = CBool(parameterArray(0).Value)
      Catch
      End Try
      ' This has its own Try, so a missing second argument does not lose the first.
      Try
        bUseArchitectureUnits = CBool(parameterArray(1).Value)
      Catch
      End Try
    End If

    Dim tmp As New SagLengthForm
    tmp.CountRuns = bCountRuns
    tmp.UseArchitectureUnits = bUseArchitectureUnits
    tmp.CustomIcon = tmp.Icon

    Dim iRes As DialogResult = Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(tmp)
    If iRes = DialogResult.OK Then
      With tmp
        Dim bArgT As ArgumentType = .SelectedArgumentType
        ' ThermalSag is sent to LISP as InclineSag, while the settings saved below keep the
        ' original ThermalSag.
        If .SelectedArgumentType = ArgumentType.ThermalSag Then bArgT = ArgumentType.InclineSag
        Dim bArray() As Object = {SagLengthForm.SpanPoints, SagLengthForm.OtherPoints, CInt(bArgT), .ArgumentValue, .LineCount,
            .Increment, .Diameter, CInt(.OtherArgumentType), SagLengthForm.SourcePoints, SagLengthForm.OtherSourcePoints, SagLengthForm.CommandRunCount, SagLengthForm.DrawSagLines, SagLengthForm.DrawOneFourthSagLines}
        With My.Settings
          .ArgumentType = tmp.SelectedArgumentType
          .ArgumentTypeOther = tmp.OtherArgumentType
          .ArgumentValue = tmp.ArgumentValue
          .NumberOfLines = tmp.LineCount
          .Increment = tmp.Increment
          .Diameter = tmp.Diameter
          .Save()
        End With

        bReturn = Xdata_Functions.ResultBufferFromTable(bArray)
      End With
    ElseIf tmp.IsCancelled Then
      With My.Settings
        .Diameter = tmp.Diameter
        .Save()
      End With
      bReturn = New TypedValue(5005, App.Text.StringTable.GetFragment153())
    End If
    Return bReturn
  End Function
End Class
End Namespace
