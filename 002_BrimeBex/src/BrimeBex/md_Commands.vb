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
    Dim bReturn As Object = New TypedValue(5019)
    Dim bFromLisp As Boolean
    If args IsNot Nothing Then
      Dim parameterArray() As TypedValue = args.AsArray()
      ' A missing or non-boolean first argument leaves bFromLisp False.
      Try : bFromLisp = CBool(parameterArray(0).Value) : Catch : End Try
    End If
    Dim iRes As DialogResult = CatenaryForm.Start_Catenary_Input(bFromLisp)
    If iRes = DialogResult.OK Then
      ' Zeros fill the argument slots that l+GetCatenaryInput returns; this table has no elevation
      ' entry.
      bReturn = Xdata_Functions.ResultBufferFromTable(New Object() {CatenaryForm.cGroup, CatenaryForm.cVariable, 0, 0, 0, 0, 0, 0, CatenaryForm.cType, CatenaryForm.cCoordinate, CatenaryForm.cDistance, CatenaryForm.cValue})
    End If
    Return bReturn
  End Function
  <Autodesk.AutoCAD.Runtime.LispFunction("l+GetCatenaryInput")>
  Public Shared Function lisp_GetCatenary(args As ResultBuffer) As Object
    Dim bReturn As Object = New TypedValue(5019)
    Dim bExtendedInput As Boolean
    Dim bFromLisp As Boolean
    If args IsNot Nothing Then
      Dim parameterArray() As TypedValue = args.AsArray()
      ' Each argument is read separately, so a bad second one keeps the first.
      Try
        bExtendedInput = CBool(parameterArray(0).Value)
      Catch
      End Try
      Try
        bFromLisp = CBool(parameterArray(1).Value)
      Catch
      End Try
    End If

    Dim tmp As New CatenaryForm
    tmp.ExtendedInput = bExtendedInput
    tmp.FromLisp = bFromLisp
    tmp.FormIcon = tmp.Icon

    Dim iRes As DialogResult = Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(tmp)
    If iRes = DialogResult.OK Then
      With tmp
        Dim bArgT As ArgumentType = .ArgumentType
        ' ThermalSag reaches the script as InclineSag, but settings store the actual choice.
        If .ArgumentType = ArgumentType.ThermalSag Then bArgT = ArgumentType.InclineSag
        Dim bArray() As Object = {CatenaryForm.cGroup, CatenaryForm.cVariable, CInt(bArgT), .ArgumentValue, .NumberOfLines,
            .Increment, .Diameter, CInt(.ArgumentTypeOther), CatenaryForm.cType, CatenaryForm.cCoordinate, CatenaryForm.cDistance, CatenaryForm.cValue, CatenaryForm.cElevation}
        ' Settings are saved only on OK, apart from the diameter saved on a gallery exit.
        With My.Settings
          .ArgumentType = CInt(tmp.ArgumentType)
          .ArgumentTypeOther = CInt(tmp.ArgumentTypeOther)
          .ArgumentValue = tmp.ArgumentValue
          .NumberOfLines = tmp.NumberOfLines
          .Increment = tmp.Increment
          .Diameter = tmp.Diameter
          .Save()
        End With

        bReturn = Xdata_Functions.ResultBufferFromTable(bArray)
      End With
    ElseIf tmp.FromGallery Then
      With My.Settings
        .Diameter = tmp.Diameter
        .Save()
      End With
      ' A gallery exit returns the gallery key; any other cancel returns the initial value.
      bReturn = New TypedValue(5005, ba.ActivationKeys.GalleryKey())
    End If
    Return bReturn
  End Function
End Class
End Namespace
