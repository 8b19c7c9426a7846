' Computes the sag of a span from material and load values entered on a form. The span, initial
' tension, temperature and load go into a cubic equation, which is solved by bisection for the new
' stress. That stress is turned into a tension and then into a sag by the parabolic formula. On
' load the form wraps its input boxes, restores them from a JSON string in application settings,
' runs one calculation and appends a log; OK saves the boxes back and copies them into the shared
' _currentArgs. The shared overloads also work without the form, one of them taking two points
' whose horizontal distance is the span.
Imports System.IO
Imports System.Math
Imports Newtonsoft.Json
Imports Teigha.Geometry
Imports Toolbox

Namespace BrimeBex
Public Class frmCalculator
    ''' <summary>
    ''' Holds one wrapper for each single-line input box; filled once in Form_Load by
    ''' SetupNumericTextBoxes.
    ''' </summary>
    Private _numericTextBoxes As New List(Of NumericTextBox)
    ''' <summary>
    ''' Maps box name to numeric value; rebuilt by SaveSettings and replaced by the deserialized
    ''' dictionary in LoadSettings.
    ''' </summary>
    Private _values As New Dictionary(Of String, Double)

    Public Structure ThermalArgs
        Property crossSection As Double
        Property selfWeight As Double
        Property Em As Double
        Property CoeffThermal As Double
        Property InitTemp As Double
        Property InitTension As Double
        Property FinalTemp As Double
        Property IceLoad As Double
    End Structure

    ''' <summary>
    ''' Last values read from the boxes by SetCalThermalArgsFromForm; being Shared, it is one value
    ''' for all instances and stays readable after the form is hidden.
    ''' </summary>
    Friend Shared _currentArgs As ThermalArgs
    Private _Span As Double

    Public Property InputSpan As Double
        Get
            Return _Span
        End Get
        Set(value As Double)
            _Span = value
        End Set
    End Property

    ''' <summary>
    ''' Only X and Y enter the span, so any height difference is ignored; the distance is divided by
    ''' 1000, e.g. points 30000 apart in X and 40000 in Y give a span of 50.
    ''' </summary>
    Public Sub SetInputSpan(sp As Point3d, ep As Point3d)
        Dim v As Vector3d = sp.GetVectorTo(ep)
        InputSpan = Sqrt(v.X ^ 2 + v.Y ^ 2) / 1000
        SpanBox.Text = InputSpan.ToString(My.Resources.ToStringDec, Globalization.CultureInfo.InvariantCulture)

    End Sub

    ''' <summary>
    ''' Uses the same horizontal span rule as SetInputSpan; dividing by 1000 before and multiplying
    ''' the sag by 1000 after returns the sag in the points' own coordinate units.
    ''' </summary>
    Public Shared Function CalculateThermalSag(ByVal thermalArgs As ThermalArgs, ByVal topPo1 As Point3d, ByVal topPo2 As Point3d) As Double
        Dim v As Vector3d = topPo1.GetVectorTo(topPo2)
        Dim span As Double = Sqrt(v.X ^ 2 + v.Y ^ 2) / 1000

        Return CalculateThermalSag(thermalArgs, span) * 1000
    End Function

    Public Shared Function CalculateThermalSag(ByVal thermalArgs As ThermalArgs, ByVal Span As Double, Optional txLogs As TextBox = Nothing)
        Try
            ' Ice is added only to the final-state load; the initial state in G0 uses self weight
            ' alone.
            Dim totalWeight As Double = thermalArgs.selfWeight + thermalArgs.IceLoad
            ' Tension and loads are divided by the cross section so the state equation works in
            ' stress, and the returned stress is multiplied back into a tension. A zero cross
            ' section gives infinity or NaN in Double arithmetic rather than an exception.
            Dim S1 As Double =
                Olekuvorrand(Span, Elmod:=thermalArgs.Em,
                             Joontegur:=thermalArgs.CoeffThermal,
                             S0:=thermalArgs.InitTension / thermalArgs.crossSection,
                             T0:=thermalArgs.InitTemp,
                             G0:=thermalArgs.selfWeight / thermalArgs.crossSection,
                             T1:=thermalArgs.FinalTemp,
                             G1:=totalWeight / thermalArgs.crossSection, txLogs:=txLogs) *
                thermalArgs.crossSection

            If txLogs IsNot Nothing Then
                txLogs.Text &= My.Resources.tx_result & S1.ToString(My.Resources.ToStringDec) & My.Resources.tx_unit_with_newline
            End If

            Return Ripe(S1, totalWeight, Span)

        Catch ex As Exception
            ' Any failure is reported in a message box, and the function then falls through to
            ' return 0.
            MessageBox.Show(My.Resources.msg_catch_err & ex.Message, My.Application.Info.ProductName)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' koefitsiendid liikmetele S^0, S^1, S^2
    ''' </summary>
    Public Shared Function Olekuvorrand(ByVal Larv As Double, ByVal Elmod As Double, ByVal Joontegur As Double,
                                 ByVal S0 As Double, ByVal T0 As Double, ByVal G0 As Double,
                                 ByVal T1 As Double, ByVal G1 As Double,
                                 Optional txLogs As TextBox = Nothing) As Double
        Dim a0 As Double = Joontegur
        ' Builds the cubic S^3 + B*S^2 + c = 0 in the final stress S. B gathers the initial
        ' stress, the initial-load term and the temperature change; there is no S^1 term, hence
        ' the 0 passed for Cc below.
        Dim B As Double = -S0 + G0 ^ 2 * Elmod * Larv ^ 2 / (24 * S0 ^ 2) + a0 * Elmod * (T1 - T0)
        ' c is never positive, so the cubic is at most zero at S = 0 and grows without bound,
        ' which gives the bisection a sign change starting from 0.
        Dim c As Double = -G1 ^ 2 * Elmod * Larv ^ 2 / 24

        If txLogs IsNot Nothing Then
            txLogs.Text &= My.Resources.tx_b_result & B.ToString(My.Resources.ToStringDec) & My.Resources.tx_unit_with_newline
            txLogs.Text &= My.Resources.tx_c_result & c.ToString(My.Resources.ToStringDec) & My.Resources.tx_unit_with_newline
        End If


        Return RunDivision_a(1, B, 0, c)
    End Function

    ''' <summary>
    ''' Bisection for a root of A*X^3+Bb*X^2+Cc*X+D on [0, 1e9], assuming the values at the two ends
    ''' differ in sign; if the root lies above 1e9, the interval closes toward 1e9. For A=1, Bb=0,
    ''' Cc=0, D=-8, the first midpoint 5e8 gives a positive value, so the upper bound moves there,
    ''' and halving continues down to about 2.
    ''' </summary>
    Private Shared Function RunDivision_a(ByVal A As Double, ByVal Bb As Double,
                                  ByVal Cc As Double, ByVal D As Double) As Double
        Dim X1 As Double
        Dim x2 As Double
        Dim X3 As Double
        Dim F1 As Double
        Dim F3 As Double

        Dim Tull As Double = 0.0001             ' valmis kui X1 ja X2 vahe on väiksem kui Tull
        Dim Pidin As Double = 0.00000001        'juur leitud, kui F väärtus on väiksem kui Pidin

        'Splitmise algintervall
        X1 = 0
        x2 = 1000000000

        F1 = RunDivision_F(A, Bb, Cc, D, X1)
        RunDivision_F(A, Bb, Cc, D, x2)

        ' Halving from a width of 1e9 to under 1e-4 takes at most 44 passes, since 1e9/2^44 is
        ' about 5.7e-5.
        Do Until x2 - X1 < Tull

            'Arvutused
            X3 = (X1 + x2) / 2
            F3 = RunDivision_F(A, Bb, Cc, D, X3)

            'lõpetame, kui lõks valmis, s.t kui oleme Pidina täpsusel funktsiooni
            'nullile vastava x väärtuse leidnud:
            If Math.Abs(F3) < Pidin Then Exit Do

            ' A midpoint value with the same sign as the lower end means the root lies in the
            ' upper half. A zero product, as when D is 0, moves the upper bound instead, so the
            ' search closes toward 0.
            If F1 * F3 > 0 Then
                X1 = X3
                F1 = F3
            Else
                x2 = X3
            End If

        Loop

        ' Returns the last midpoint tried, not the centre of the final interval.
        RunDivision_a = X3

    End Function

    Private Shared Function RunDivision_F(ByVal A As Double, ByVal Bb As Double, ByVal Cc As Double,
                                          ByVal D As Double, ByVal X As Double) As Double
        ' see 3-järku kõver, mille nullkoha X-telje lõike
        ' leian vajaliku arvu t asemel
        RunDivision_F = A * X ^ 3 + Bb * X * X + Cc * X + D
    End Function

    Public Shared Function Ripe(ByVal Tension As Double, ByVal Weight As Double, ByVal Span As Double) As Double
        ' Parabolic sag: e.g. span 100, weight 10 and tension 1000 give 100^2*10/8000 = 12.5; a
        ' zero tension gives infinity.
        Ripe = Span ^ 2 * Weight / (8 * Tension)
    End Function

    ''' <summary>
    ''' Wraps each single-line text box in the three groups, then gives every wrapper the same
    ''' settings: precision 9 and a minimum of 0.
    ''' </summary>
    Private Sub SetupNumericTextBoxes()
        For Each gb In {MaterialGroup, LoadGroup, ResultGroup}
            For Each c As Control In gb.Controls
                Dim txt = TryCast(c, TextBox)
                If txt IsNot Nothing AndAlso Not txt.Multiline Then
                    AddNumericTextBox(txt)
                End If
            Next
        Next
        For Each box In _numericTextBoxes
            box.Precision = 9
            box.MinValue = 0.0
            box.ErrMsgShow = True
        Next
    End Sub

    Private Sub AddNumericTextBox(ByVal txt As TextBox)
        _numericTextBoxes.Add(New NumericTextBox(txt))
    End Sub

    Private Sub SaveSettings()
        ' Starts a new dictionary each time so Add never meets keys from an earlier save; boxes
        ' are keyed by control name, which LoadSettings matches to restore them.
        _values = New Dictionary(Of String, Double)

        For Each gb In {MaterialGroup, LoadGroup}
            For Each c As Control In gb.Controls
                Dim txt = TryCast(c, TextBox)
                If txt IsNot Nothing Then
                    ' Val reads the leading number with '.' as the decimal separator whatever the
                    ' culture, and gives 0 when no number starts the text.
                    _values.Add(txt.Name, Val(txt.Text))
                End If
            Next
        Next
        Try
            Dim sw As New StringWriter
            Dim sr As New JsonSerializer
            Using sw
                sr.Serialize(sw, _values, _values.GetType())
            End Using
            ' The whole dictionary is stored as one JSON string in the ThermalArgs setting and
            ' written at once.
            My.Settings.ThermalArgs = sw.ToString()
            My.Settings.Save()

        Catch ex As Exception
            MessageBox.Show(My.Resources.msg_save_failed & ex.Message, My.Application.Info.ProductName)
        End Try

    End Sub

    ''' <summary>
    ''' Shared reader of the same JSON setting for callers without a form; on failure it reports the
    ''' error and returns the empty dictionary created first.
    ''' </summary>
    Public Shared Function GetSavedValues() As Dictionary(Of String, Double)
        Dim v As New Dictionary(Of String, Double)

        Try
            Dim reader As New StringReader(My.Settings.ThermalArgs)
            Dim sr As New JsonSerializer

            Using reader
                v = DirectCast(sr.Deserialize(reader, GetType(Dictionary(Of String, Double))), Dictionary(Of String, Double))
            End Using
        Catch ex As Exception
            MessageBox.Show(My.Resources.msg_load_saved_values_failed & ex.Message, My.Application.Info.ProductName)
        End Try
        Return v
    End Function
    Public Sub LoadSettings()
        Dim reader As New StringReader(My.Settings.ThermalArgs)

        Dim sr As New JsonSerializer

        Try
            Using reader
                _values = DirectCast(sr.Deserialize(reader, GetType(Dictionary(Of String, Double))), Dictionary(Of String, Double))
            End Using
            If _values IsNot Nothing Then

                ' Saved keys with no box of that name in either group are skipped.
                For Each txName In _values.Keys
                    For Each gb In {MaterialGroup, LoadGroup}
                        For Each c As Control In gb.Controls
                            Dim txt = TryCast(c, TextBox)
                            If txt IsNot Nothing Then
                                If txt.Name = txName Then
                                    ' Written in invariant form, as Val reads it back. Exit For
                                    ' leaves only the innermost loop.
                                    txt.Text = _values(txName).ToString(Globalization.CultureInfo.InvariantCulture)
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(My.Resources.msg_load_saved_values_failed & ex.Message, My.Application.Info.ProductName)
        End Try
        ' Runs even after a load failure, so _currentArgs matches whatever the boxes now hold.
        SetCalThermalArgsFromForm()
    End Sub

    Private Sub Form_Load(ByVal sender As Object,
                          ByVal e As System.EventArgs) _
                          Handles MyBase.Load
        ' Wrappers are attached before LoadSettings writes the saved values into the boxes.
        SetupNumericTextBoxes()

        LoadSettings()

        ' InputSpan is 0 unless SetInputSpan or the property was set before the form loaded.
        SpanBox.Text = InputSpan.ToString(My.Resources.ToStringDec, Globalization.CultureInfo.InvariantCulture)
        LogBox.Text = My.Resources.tx_analyzing_results
        ' One calculation runs at load, so the log shows results for the restored values.
        cmdCal_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DialogResult = DialogResult.OK
        ' Saves before refreshing _currentArgs; Hide keeps the instance, so its boxes and the
        ' shared args remain available to the caller.
        SaveSettings()
        SetCalThermalArgsFromForm()
        Me.Hide()

    End Sub

    Private Sub SetCalThermalArgsFromForm()
        _currentArgs = New ThermalArgs
        With _currentArgs
            .crossSection = Val(CrossSectionBox.Text)
            .CoeffThermal = Val(ThermalCoefficientBox.Text)
            .Em = Val(ElasticModulusBox.Text)
            .selfWeight = Val(SelfWeightBox.Text)
            .FinalTemp = Val(FinalTemperatureBox.Text)
            .InitTemp = Val(InitTemperatureBox.Text)
            .InitTension = Val(InitTensionBox.Text)
            .IceLoad = Val(IceLoadBox.Text)
        End With
    End Sub

    Private Sub cmdCal_Click(ByVal sender As Object,
                             ByVal e As System.EventArgs) _
                             Handles CalculateButton.Click
        Try
            SetCalThermalArgsFromForm()
            Dim mySpan As Double = Val(SpanBox.Text)
            LogBox.Text &= My.Resources.tx_thermal_analyzing_start
            LogBox.Text &= My.Resources.tx_span & mySpan.ToString(My.Resources.ToStringDec) & My.Resources.tx_span_unit_with_newline

            ' Passing LogBox makes the solver append its B, c and tension lines between the span
            ' line and the sag line. Failures inside that call are shown in a message box and
            ' return 0 there, so this Catch is left with errors raised outside it.
            Dim thermalSag As Double = CalculateThermalSag(_currentArgs, mySpan, LogBox)

            LogBox.Text &= My.Resources.tx_thermal_sag & thermalSag.ToString(My.Resources.ToStringDec) & My.Resources.tx_unit_with_newline

            ' Moves the caret to the end and scrolls there so the newest lines are visible.
            LogBox.Select(LogBox.Text.Length, 0)
            LogBox.ScrollToCaret()
        Catch ex As Exception
            LogBox.Text &= My.Resources.tx_sythentic & ex.Message & My.Resources.tx_unit_with_newline
        End Try

    End Sub
End Class
End Namespace
