' A BricsCAD dialog that collects a span picked in the drawing, optional intermediate points and
' the sag settings (value type, value, line count, increment, diameter) for a later sag
' calculation. Span and point lists live in shared fields, so they outlive any one form instance
' and are filled by PickPoints or the pick buttons before or while the form is shown.
' RecomputeSpan takes the first two span points as the ends. If either end has elevation, it
' unfolds the picks into a 2D profile (X is cumulative horizontal distance, Y is elevation) and
' then re-checks the intermediate points against that profile. The OK handler validates the input,
' stores the choices in public fields and sets DialogResult OK. Thermal sag runs through
' frmCalculator instead.
Imports System.ComponentModel
Imports System.IO
Imports App.Text
Imports Bricscad.ApplicationServices
Imports Bricscad.EditorInput
Imports BrimeBex
Imports Teigha.Geometry
Imports Toolbox

Namespace App.Startup
Friend Class SagLengthForm

    ''' <summary>
    ''' Left end of the span in profile coordinates. DoPick3DPoint expects its X to be below
    ''' SecondSpanPoint.X.
    ''' </summary>
    Public Shared FirstSpanPoint As Point3d

    Public Shared SecondSpanPoint As Point3d

    Public SelectedArgumentType As md_Commands.ArgumentType

    Public ArgumentValue As Double

    ''' <summary>
    ''' Shared, so other-point mode carries over to the next form instance and is restored in Load.
    ''' </summary>
    Public Shared IsPickingOtherPoints As Boolean

    Public LineCount As Integer

    Public Increment As Double

    Public Diameter As Double

    Public OtherArgumentType As md_Commands.ArgumentType

    Private FormLoadComplete As Boolean

    Friend CountRuns As Boolean

    Friend UseArchitectureUnits As Boolean

    Private argumentValueNumber As NumericTextBox

    Private incrementNumber As NumericTextBox

    Private diameterNumber As NumericTextBox

    Private countNumber As NumericTextBox

    Public Shared CommandRunCount As Integer

    Public CustomIcon As Icon

    ''' <summary>
    ''' True when either span end has |Z| &gt; 0.001. It selects between unfolded profile
    ''' coordinates and raw picks throughout.
    ''' </summary>
    Private Shared spanIs3D As Boolean

    ''' <summary>
    ''' Chord length between the two profile ends. CheckMinValue uses it as the minimum for a Length
    ''' value.
    ''' </summary>
    Private TrueSpan As Double

    ''' <summary>
    ''' Drop from the left end to the right end, clamped at zero. CheckMinValue uses it as the
    ''' minimum for a Sag value.
    ''' </summary>
    Private TrueSag As Double

    Private TrueInclinedSag As Double

    Public IsCancelled As Boolean

    ''' <summary>
    ''' End point of the last successful PickPoints run, reused as the next start until a run is
    ''' counted or cancelled.
    ''' </summary>
    Private Shared nextStartPoint As Point3d?

    ''' <summary>
    ''' Span points: the raw picks for a flat span, or unfolded (distance, elevation, 0) profile
    ''' points after UnfoldSpanPoints for a 3D span.
    ''' </summary>
    Public Shared SpanPoints As New List(Of Point3d)

    ''' <summary>
    ''' Original 3D picks behind an unfolded span, or Nothing for a flat span.
    ''' </summary>
    Public Shared SourcePoints As New List(Of Point3d)

    ''' <summary>
    ''' Accepted intermediate points in the same coordinates as SpanPoints.
    ''' </summary>
    Public Shared OtherPoints As New List(Of Point3d)

    ''' <summary>
    ''' Raw picks of the accepted intermediate points. Only filled for a 3D span, so they can be
    ''' re-mapped when the span changes.
    ''' </summary>
    Public Shared OtherSourcePoints As New List(Of Point3d)

    Public Shared DrawSagLines As Boolean = True

    Public Shared DrawOneFourthSagLines As Boolean = False

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub frmCalcCat_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text += StringTable.GetFragment123() & My.Application.Info.Version.ToString

        ' Restores the last session's choices. Clamping the count below keeps it within
        ' countNumber's range.
        SelectedArgumentType = My.Settings.ArgumentType
        OtherArgumentType = My.Settings.ArgumentTypeOther
        ArgumentValue = My.Settings.ArgumentValue
        LineCount = My.Settings.NumberOfLines
        Increment = My.Settings.Increment
        Diameter = My.Settings.Diameter

        ' Matches countNumber.MinValue, which is 1.
        If LineCount <= 0 Then LineCount = 1

        ' UnfoldSpanPoints sets SourcePoints to Nothing for a flat span, so a non-Nothing list
        ' here means the last span was treated as 3D.
        spanIs3D = SourcePoints IsNot Nothing

        FillForm()

        ' Must run before the .Value assignments below, because it creates the NumericTextBox
        ' wrappers they use.
        FillCalculatedControls()

        ' In other-point mode the main radios stay unchecked, because SetOtherPointMode(True) clears
        ' them.
        If Not IsPickingOtherPoints Then
            Select Case SelectedArgumentType
                Case md_Commands.ArgumentType.Length
                    LengthRadio.Checked = True
                Case md_Commands.ArgumentType.Sag
                    SagRadio.Checked = True
                Case md_Commands.ArgumentType.InclineSag
                    InclineSagRadio.Checked = True
                Case md_Commands.ArgumentType.ThermalSag
                    ThermalSagRadio.Checked = True
                ' A stored Point type has no radio of its own, so it falls back to Length.
                Case md_Commands.ArgumentType.Point
                    LengthRadio.Checked = True
                Case Else
                    LengthRadio.Checked = True
            End Select

        End If

        Select Case OtherArgumentType
            Case md_Commands.ArgumentType.Length
                LengthRadio2.Checked = True
            Case md_Commands.ArgumentType.Sag
                SagRadio2.Checked = True
            Case md_Commands.ArgumentType.InclineSag
                InclineSagRadio2.Checked = True
            Case Else
                TensionRadio2.Checked = True
        End Select

        argumentValueNumber.Value = ArgumentValue
        countNumber.Value = LineCount
        incrementNumber.Value = Increment
        diameterNumber.Value = Diameter

        SagLinesCheck.Checked = DrawSagLines
        OneFourthSagLinesCheck.Checked = DrawOneFourthSagLines

        ' FormLoadComplete is still False here, so the span is not recomputed. The labels use the
        ' values left by the last RecomputeSpan.
        UpdateTextAfterChange()

        ' Leftover intermediate points, e.g. the middle point from PickPoints, reopen the form in
        ' other-point mode.
        If OtherPoints.Count > 0 Then
            SetOtherPointMode(True)
            UpdateText()
        End If

        FormLoadComplete = True

    End Sub

    ''' <summary>
    ''' Each image is optional. A missing or unreadable file leaves that control's designer image in
    ''' place.
    ''' </summary>
    Private Sub FillForm()

        If CustomIcon IsNot Nothing Then Me.Icon = CustomIcon
        Dim fName As String

        fName = Path.Combine(My.Application.Info.DirectoryPath, StringTable.GetFragment124())
        Try
            If File.Exists(fName) Then
                HeaderPicture.Image = Image.FromFile(fName)
            End If
        Catch
        End Try

        fName = Path.Combine(My.Application.Info.DirectoryPath, StringTable.GetFragment125())
        Try
            If File.Exists(fName) Then
                SecondPicture.Image = Image.FromFile(fName)
            End If
        Catch
        End Try

        fName = Path.Combine(My.Application.Info.DirectoryPath, StringTable.GetFragment126())
        Try
            If File.Exists(fName) Then
                ContinuousPickButton.Image = Image.FromFile(fName)
            End If
        Catch
        End Try

        fName = Path.Combine(My.Application.Info.DirectoryPath, StringTable.GetFragment127())
        Try
            If File.Exists(fName) Then
                ThirdPicture.Image = Image.FromFile(fName)
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Wraps the text boxes so their values are parsed and shown with the chosen precision and
    ''' format.
    ''' </summary>
    Private Sub FillCalculatedControls()
        ' Fill the args
        argumentValueNumber = New NumericTextBox(ArgumentValueBox)
        incrementNumber = New NumericTextBox(IncrementBox)
        countNumber = New NumericTextBox(CountBox)
        diameterNumber = New NumericTextBox(DiameterBox)

        'Precision
        If UseArchitectureUnits Then
            ' Precision 16 with the Architecture format, matching the 1/16 precision RoundInput
            ' uses for the labels.
            argumentValueNumber.Precision = 16
            incrementNumber.Precision = 16
            'Symbols
            argumentValueNumber.Format = NumericTextBox.NumberFormat.Architecture
            incrementNumber.Format = NumericTextBox.NumberFormat.Architecture
        Else
            argumentValueNumber.Precision = 2
            incrementNumber.Precision = 2
        End If

        countNumber.Precision = 0
        diameterNumber.Precision = 2

        ' Input values
        argumentValueNumber.MinValue = 0
        incrementNumber.MinValue = 0
        countNumber.MinValue = 1
        diameterNumber.MinValue = 0

        'Msg Show error
        countNumber.ErrMsgShow = True
        diameterNumber.ErrMsgShow = True
        incrementNumber.ErrMsgShow = True
    End Sub

    ''' <summary>
    ''' Raises the argument box minimum to the span's own measured value for the selected type, so
    ''' e.g. a Length shorter than the chord fails IsValid. Thermal sag skips this check.
    ''' </summary>
    Private Function CheckMinValue() As Boolean

        ' Length-Sag-InclinedSag
        Dim argType As md_Commands.ArgumentType = GetSelectedArgumentType()

        Dim d As Double

        Select Case argType
            Case md_Commands.ArgumentType.Length
                d = TrueSpan
            Case md_Commands.ArgumentType.Sag
                d = TrueSag
            Case md_Commands.ArgumentType.InclineSag
                d = TrueInclinedSag
            Case Else
                Return True
        End Select

        argumentValueNumber.MinValue = d

        Return argumentValueNumber.IsValid()
    End Function

    ''' <summary>
    ''' Replaces the span with points picked one after another. Each prompt rubber-bands from the
    ''' previous point, and Enter or Esc (AllowNone) ends the loop. The form is hidden so the
    ''' drawing can be clicked.
    ''' </summary>
    Private Sub PickSpanPoints(sender As Object, e As EventArgs) Handles PickPointsButton.Click

        Dim da As Document

        da = Bricscad.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim lhPoint As Point3d

        Dim pppo As PromptPointOptions

        Dim ed As Editor

        pppo = New PromptPointOptions(StringTable.GetFragment128())

        ed = da.Editor

        pppo.AllowNone = True

        SpanPoints = New List(Of Point3d)

        Hide()

        Dim cnt As Integer

        Using da.LockDocument

            Do While True
                cnt += 1
                ' The first and second prompts get their own messages. Every later point shares
                ' the third.
                If cnt = 1 Then
                    pppo.Message = StringTable.GetFragment129()
                ElseIf cnt = 2 Then
                    pppo.Message = StringTable.GetFragment130()
                Else
                    pppo.Message = StringTable.GetFragment131()
                End If

                Dim daPt As PromptPointResult = ed.GetPoint(pppo)

                If daPt.Status = PromptStatus.OK Then

                    lhPoint = daPt.Value

                    pppo.UseBasePoint = True

                    pppo.BasePoint = lhPoint

                    SpanPoints.Add(lhPoint)

                Else

                    Exit Do
                End If
            Loop

        End Using

        ' FormLoadComplete is True by now, so this recomputes the span from the new points.
        UpdateTextAfterChange()

        Show()

    End Sub

    ''' <summary>
    ''' Turns the 3D picks into a vertical profile. Each point becomes (running horizontal distance,
    ''' its Z, 0). E.g. picks (0,0,10) and (3,4,12) give (0,10,0) and (5,12,0). Needs at least two
    ''' points.
    ''' </summary>
    Private Shared Sub UnfoldSpanPoints()
        ' from the picked 3D points to 2D span points
        If Not spanIs3D Then
            SourcePoints = Nothing
            Return
        End If

        ' SourcePoints keeps the picked list itself, because SpanPoints is given a new list
        ' further down.
        SourcePoints = SpanPoints

        Dim elevations As New List(Of Double)()

        Dim distances As New List(Of Double)()

        distances.Add(0)

        ' Prepare List to show 3DVisible 2D points
        Dim previousPoint As Point3d

        For Each p In SpanPoints
            elevations.Add(p.Z)
            If elevations.Count >= 2 Then
                ' Z is dropped so each distance is measured in plan only.
                Dim p1 = New Point3d(p.X, p.Y, 0)

                Dim p2 = New Point3d(previousPoint.X, previousPoint.Y, 0)

                distances.Add(p1.DistanceTo(p2))
            End If

            previousPoint = p
        Next

        SpanPoints = New List(Of Point3d)()

        Dim total As Double = 0.0

        Dim index As Integer

        For Each dz As Double In elevations
            Dim dx As Double = distances(index) + total

            SpanPoints.Add(New Point3d(dx, dz, 0))

            total = dx

            index += 1

        Next

        FirstSpanPoint = SpanPoints(0)

        SecondSpanPoint = SpanPoints(1)

    End Sub

    ''' <summary>
    ''' Maps a raw 3D pick into the profile. It intersects circles around the profile ends whose
    ''' radii are the pick's true 3D distances to the raw ends. With ends at (0,0) and (8,0) and
    ''' both distances 5, the intersections are (4,3) and (4,-3). The lower one, (4,-3), is
    ''' returned. With no intersection the default Point3d is returned.
    ''' </summary>
    Private Shared Function GetTrue3rdPoint(p As Point3d) As Point3d
        Dim p1 As Point3d = SourcePoints(0)

        Dim p2 As Point3d = SourcePoints(1)

        Dim tt As Point3d

        Dim dist1 As Double = p1.DistanceTo(p)

        Dim dist2 As Double = p2.DistanceTo(p)

        Dim c1 As CircularArc2d = New CircularArc2d(New Point2d(FirstSpanPoint.X, FirstSpanPoint.Y), dist1)

        Dim c2 As CircularArc2d = New CircularArc2d(New Point2d(SecondSpanPoint.X, SecondSpanPoint.Y), dist2)

        Dim ppa() As Point2d = c1.IntersectWith(c2)

        If ppa.Count() <> 0 Then
            If ppa.Count() = 1 Then
                tt = New Point3d(ppa(0).X, ppa(0).Y, 0)
            Else
                Dim lower As Integer
                If ppa(0).Y < ppa(1).Y Then lower = 0 Else lower = 1
                tt = New Point3d(ppa(lower).X, ppa(lower).Y, 0)
            End If
        End If

        Return tt

    End Function

    Private Sub Sort3DPoints()

    End Sub

    ''' <summary>
    ''' Puts two points into profile form: n1 becomes (0, its Z) and n2 becomes (plan distance, its
    ''' Z). E.g. (0,0,2) and (3,4,6) become (0,2,0) and (5,6,0).
    ''' </summary>
    Private Sub Change3DPointsTo2D(ByRef n1 As Point3d, ByRef n2 As Point3d)

        Dim x1 As Double = n1.Z

        Dim x2 As Double = n2.Z

        Dim y1 As Double = 0

        n1 = New Point3d(n1.X, n1.Y, 0)

        n2 = New Point3d(n2.X, n2.Y, 0)

        Dim y2 As Double = n1.DistanceTo(n2)

        n1 = New Point3d(y1, x1, 0)

        n2 = New Point3d(y2, x2, 0)
    End Sub

    Private Sub Change3DPointsTo2D(ByRef n1 As Point3d, ByRef n2 As Point3d, ByRef n3 As Point3d)

    End Sub

    ''' <summary>
    ''' Refreshes labels, enabled state and the measured span values after the span points change.
    ''' With fewer than two points, the inputs and OK are disabled and nothing is measured.
    ''' </summary>
    Private Sub UpdateTextAfterChange()

        If SpanPoints.Count < 2 Then
            OtherPointsLabel.Text = StringTable.GetFragment132()

            InputGroup.Enabled = False
            SecondGroup.Enabled = False
            ThirdGroup.Enabled = False
            OkButton.Enabled = False
            Return
        Else
            If SpanPoints.Count = 2 Then
                OtherPointsLabel.Text = StringTable.GetFragment133()
            Else
                OtherPointsLabel.Text = (SpanPoints.Count - 1).ToString & StringTable.GetFragment134()
            End If

            If Me.FormLoadComplete Then
                RecomputeSpan()

                If spanIs3D Then OtherPointsLabel.Text &= StringTable.GetFragment135()

                UpdateText()

            End If

        End If

        InputGroup.Enabled = True
        ThirdGroup.Enabled = True
        OkButton.Enabled = True

        ' Enable Other points
        Check3rdPointsEnabled()

        ' TrueSag is the left end's Y minus the right end's Y. Left (0,12) and right (5,10) give
        ' 2. Any negative result is clamped to 0.
        TrueSpan = FirstSpanPoint.DistanceTo(SecondSpanPoint)

        TrueSag = 0

        If FirstSpanPoint.X < SecondSpanPoint.X Then
            TrueSag = FirstSpanPoint.Y - SecondSpanPoint.Y
        Else
            TrueSag = SecondSpanPoint.Y - FirstSpanPoint.Y
        End If

        TrueSag = Math.Max(0, TrueSag)

        UpdateText_Argument()

    End Sub

    ''' <summary>
    ''' Needs at least two span points. Unfolding must come before re-checking the intermediate
    ''' points, because that check uses the unfolded ends.
    ''' </summary>
    Public Shared Sub RecomputeSpan()

        FirstSpanPoint = SpanPoints(0)

        SecondSpanPoint = SpanPoints(1)

        ' Only the two ends' Z decide 3D mode. E.g. Z values of 0.0005 and 0 count as flat.
        If Math.Abs(FirstSpanPoint.Z) > 0.001 Or Math.Abs(SecondSpanPoint.Z) > 0.001 Then
            spanIs3D = True
        Else
            spanIs3D = False
        End If

        UnfoldSpanPoints()

        Checkpoints3DTo2D()

    End Sub

    ''' <summary>
    ''' Reads the type from the argument label rather than the radios, because other-point mode
    ''' unchecks the radios while the label keeps the last choice. An unmatched label gives Length.
    ''' </summary>
    Public Function GetSelectedArgumentType() As md_Commands.ArgumentType

        If ThermalSagRadio.Checked Then Return md_Commands.ArgumentType.ThermalSag

        If ArgumentLabel.Text Like LengthRadio.Text & StringTable.GetFragment136() Then
            Return md_Commands.ArgumentType.Length
        ElseIf ArgumentLabel.Text Like SagRadio.Text & StringTable.GetFragment136() Then
            Return md_Commands.ArgumentType.Sag

        ElseIf ArgumentLabel.Text Like InclineSagRadio.Text & StringTable.GetFragment136() Then

            Return md_Commands.ArgumentType.InclineSag

        Else
            'Unknown
            Return md_Commands.ArgumentType.Length
        End If

    End Function

    Private Sub opLength_CheckedChanged(sender As Object, e As EventArgs) Handles LengthRadio.CheckedChanged
        If Not LengthRadio.Checked Then Return
        ' Shows the measured chord next to the type name. Choosing a main type also leaves
        ' other-point mode and drops the intermediate points.
        ArgumentLabel.Text = LengthRadio.Text & StringTable.GetFragment137() & RoundInput(TrueSpan) & StringTable.GetFragment138()
        SetOtherPointMode(False)
    End Sub

    Private Sub opSag_CheckedChanged(sender As Object, e As EventArgs) Handles SagRadio.CheckedChanged
        If Not SagRadio.Checked Then Return

        ArgumentLabel.Text = SagRadio.Text & StringTable.GetFragment137() & RoundInput(TrueSag) & StringTable.GetFragment138()
        SetOtherPointMode(False)
    End Sub

    Private Sub opInclineSag_CheckedChanged(sender As Object, e As EventArgs) Handles InclineSagRadio.CheckedChanged

        If Not InclineSagRadio.Checked Then Return

        ArgumentLabel.Text = InclineSagRadio.Text & StringTable.GetFragment137() & RoundInput(TrueInclinedSag) & StringTable.GetFragment138()
        SetOtherPointMode(False)
    End Sub

    ''' <summary>
    ''' Architectural units are rendered at 1/16 precision. Other units use the table's numeric
    ''' format string.
    ''' </summary>
    Private Function RoundInput(n As Double) As String
        If UseArchitectureUnits Then
            Return Commons4.LengthToArchitecture(n, True, True, 16, False, False)
        Else
            Return n.ToString(StringTable.GetFragment139())
        End If
    End Function

    ''' <summary>
    ''' True locks the value, count and increment inputs and unchecks the main radios. False resets
    ''' the pick button caption and discards every intermediate point.
    ''' </summary>
    Private Sub SetOtherPointMode(bCheck As Boolean)
        ' Disable all other fields
        ArgumentValueBox.Enabled = Not bCheck
        CountBox.Enabled = Not bCheck
        IncrementBox.Enabled = Not bCheck
        IsPickingOtherPoints = bCheck

        If bCheck Then

            LengthRadio.Checked = False
            SagRadio.Checked = False
            InclineSagRadio.Checked = False
        Else

            Pick3rdPointsButton.Text = StringTable.GetFragment92()
            OtherPoints.Clear()
            OtherSourcePoints.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Collects intermediate points until a prompt ends without a point. Each pick is checked
    ''' against the span, with a message for any that is rejected.
    ''' </summary>
    Private Sub btnPick_Click(sender As Object, e As EventArgs) Handles Pick3rdPointsButton.Click

        SetOtherPointMode(True)

        Dim pp As PromptPointOptions

        pp = New PromptPointOptions(StringTable.GetFragment140())

        Dim da As Document

        da = Bricscad.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        pp.AllowNone = True

        Me.Hide()

        Dim daPt As PromptPointResult

        Dim ed As Editor

        ed = da.Editor

        OtherPoints.Clear()
        OtherSourcePoints.Clear()

        Do While True
            daPt = ed.GetPoint(pp)
            If daPt.Status <> PromptStatus.OK Then
                Exit Do
            End If
            DoPick3DPoint(daPt.Value, False)
        Loop

        UpdateText()

        Me.Show()
    End Sub

    Private Sub UpdateText()
        If OtherPoints.Count = 1 Then
            Pick3rdPointsButton.Text = StringTable.GetFragment141() & OtherPoints.Count.ToString & StringTable.GetFragment142()
        Else
            Pick3rdPointsButton.Text = StringTable.GetFragment141() & OtherPoints.Count.ToString & StringTable.GetFragment143()
        End If
    End Sub

    ''' <summary>
    ''' Re-validates the intermediate points after the span changes. A 3D span re-maps the raw
    ''' picks, and a flat span re-checks the stored points. With several points, rejects are counted
    ''' into one message instead of one per point.
    ''' </summary>
    Private Shared Sub Checkpoints3DTo2D()
        Dim pickList As List(Of Point3d) = OtherPoints
        If spanIs3D Then pickList = OtherSourcePoints

        OtherPoints = New List(Of Point3d)()
        OtherSourcePoints = New List(Of Point3d)()
        Dim counter As Integer
        For Each p As Point3d In pickList
            If Not DoPick3DPoint(p, pickList.Count > 1) Then counter += 1
        Next

        If counter > 0 And pickList.Count > 1 Then MessageBox.Show(counter.ToString & StringTable.GetFragment144(), My.Application.Info.ProductName)
    End Sub

    ''' <summary>
    ''' Returns True and stores the point only if it lies strictly between the ends in X and on or
    ''' below the chord. A 3D pick is first mapped into the profile, with its raw value also kept.
    ''' With bSilent False, a rejection shows a message.
    ''' </summary>
    Private Shared Function DoPick3DPoint(p As Point3d, Optional bSilent As Boolean = False) As Boolean
        Dim b As Boolean

        Dim oldP As Point3d = p

        ' Point could be in false coordinates
        If spanIs3D Then
            p = GetTrue3rdPoint(oldP)
        End If

        ' Check if point is between the span points
        If p.X <= FirstSpanPoint.X OrElse p.X >= SecondSpanPoint.X Then
            b = True
        Else
            ' Check if point is below the chord
            Dim l1 = New Line3d(FirstSpanPoint, SecondSpanPoint)

            ' A vertical line through p, so the intersection gives the chord's height at p.X. E.g.
            ' chord (0,10)-(10,10) with p (5,11) gives tp (5,10), which is below p, so p is
            ' rejected.
            Dim l2 As Line3d = New Line3d(New Point3d(p.X, p.Y + 100, p.Z), p)

            Try
                Dim tp As Point3d = l1.IntersectWith(l2)(0)

                If tp.Y < p.Y Then b = True
            Catch
            End Try
        End If

        If b Then

            If Not bSilent Then MessageBox.Show(StringTable.GetFragment145(), My.Application.Info.ProductName)

        Else
            OtherPoints.Add(p)

            If spanIs3D Then OtherSourcePoints.Add(oldP)

        End If

        Return Not b
    End Function

    ''' <summary>
    ''' Rewrites the label with a fresh measured value, keeping whichever type it already shows.
    ''' </summary>
    Private Sub UpdateText_Argument()
        If ArgumentLabel.Text Like LengthRadio.Text & StringTable.GetFragment136() Then
            ArgumentLabel.Text = LengthRadio.Text & StringTable.GetFragment137() & RoundInput(TrueSpan) & StringTable.GetFragment138()

        ElseIf ArgumentLabel.Text Like SagRadio.Text & StringTable.GetFragment136() Then

            ArgumentLabel.Text = SagRadio.Text & StringTable.GetFragment137() & RoundInput(TrueSag) & StringTable.GetFragment138()

        ElseIf ArgumentLabel.Text Like InclineSagRadio.Text & StringTable.GetFragment136() Then
            ArgumentLabel.Text = InclineSagRadio.Text & StringTable.GetFragment137() & RoundInput(TrueInclinedSag) & StringTable.GetFragment138()
        End If
    End Sub

    Private Sub Check3rdPointsEnabled()
        ' Enable Other points
        SecondGroup.Enabled = SpanPoints.Count > 2
    End Sub

    ''' <summary>
    ''' Other-point mode skips the value and count checks but needs at least one accepted
    ''' intermediate point. Every check that fails keeps the dialog open.
    ''' </summary>
    Private Sub BtnCalculate(sender As Object, e As EventArgs) Handles OkButton.Click

        ' Val takes the leading number of the text, and Abs turns a negative count positive. So
        ' only a zero result reaches the count error below.
        LineCount = CInt(Math.Abs(Val(CountBox.Text)))

        If Not IsPickingOtherPoints Then
            If Not CheckMinValue() Then
                MessageBox.Show(StringTable.GetFragment147(), My.Application.Info.ProductName)
                ArgumentValueBox.Focus()

                ArgumentValueBox.SelectAll()

                Return

            End If

            If LineCount <= 0 Then
                MessageBox.Show(StringTable.GetFragment148(), My.Application.Info.ProductName)

                CountBox.Focus()

                CountBox.SelectAll()

                Return
            End If
        Else
            If OtherPoints.Count = 0 Then
                MessageBox.Show(StringTable.GetFragment146(), My.Application.Info.ProductName)

                Return
            End If
        End If

        ArgumentValue = argumentValueNumber.Value

        SelectedArgumentType = GetSelectedArgumentType()
        Diameter = Val(DiameterBox.Text)

        Increment = incrementNumber.Value

        If LengthRadio2.Checked Then
            OtherArgumentType = md_Commands.ArgumentType.Length

        ElseIf SagRadio2.Checked Then
            OtherArgumentType = md_Commands.ArgumentType.Sag

        ElseIf InclineSagRadio2.Checked Then
            OtherArgumentType = md_Commands.ArgumentType.InclineSag

        ElseIf TensionRadio2.Checked Then
            OtherArgumentType = md_Commands.ArgumentType.Tension
        End If

        DrawSagLines = SagLinesCheck.Checked

        DrawOneFourthSagLines = OneFourthSagLinesCheck.Checked

        ' Thermal sag hands the span to frmCalculator. A 3D span passes its raw ends. A flat span
        ' passes the picked ends with the second end moved to the first end's Y and Z. Cancelling
        ' the calculator returns and keeps this dialog open.
        If ThermalSagRadio.Checked Then
            Dim calculator As frmCalculator
            calculator = New frmCalculator()

            Dim endPoint As Point3d
            Dim startPoint As Point3d
            If SourcePoints IsNot Nothing Then
                startPoint = SourcePoints(0)
                endPoint = SourcePoints(1)
            Else
                startPoint = SpanPoints(0)
                endPoint = SpanPoints(1)
                endPoint = New Point3d(endPoint.X, startPoint.Y, startPoint.Z)
            End If

            calculator.SetInputSpan(startPoint, endPoint)

            If calculator.ShowDialog() = DialogResult.Cancel Then
                calculator.Dispose()
                Return
            End If

            ' Trims the span to its two ends and drops the intermediate points.
            UpdateThermalSag()

            Dim span = Val(calculator.SpanBox.Text)
            calculator.Dispose()

            ' The calculator's result is scaled by 1000 and becomes the argument value.
            ArgumentValue = frmCalculator.CalculateThermalSag(frmCalculator._currentArgs, span, Nothing) * 1000
        End If

        Hide()

        ' The choices above are now in the public fields for whoever reads them after DialogResult
        ' OK.
        Me.DialogResult = DialogResult.OK

        If CountRuns Then CommandRunCount += 1

    End Sub

    ''' <summary>
    ''' Keeps the checkbox states in the shared fields on any close, so the next form starts with
    ''' them.
    ''' </summary>
    Private Sub CatenaryModule_Form_FormClosing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        DrawSagLines = SagLinesCheck.Checked

        DrawOneFourthSagLines = OneFourthSagLinesCheck.Checked
    End Sub

    Private Shared Sub UpdateThermalSag()

        KeepFirstTwoPoints(SpanPoints)

        KeepFirstTwoPoints(SourcePoints)

        OtherPoints.Clear()

        OtherSourcePoints.Clear()

    End Sub

    ''' <summary>
    ''' Drops points from the end until at most two remain. A Nothing list is left alone.
    ''' </summary>
    Private Shared Sub KeepFirstTwoPoints(pointList As List(Of Point3d))

        If pointList Is Nothing Then Exit Sub

        Do While pointList.Count > 2
            pointList.RemoveAt(pointList.Count - 1)
        Loop

    End Sub

    Private Sub ArgumentValueBox_TextChanged(sender As Object, e As EventArgs) Handles ArgumentValueBox.TextChanged

    End Sub

    Private Sub ArgumentLabel_Click(sender As Object, e As EventArgs) Handles ArgumentLabel.Click

    End Sub

    ''' <summary>
    ''' Thermal sag takes its inputs from the calculator, so the other-point group and the value,
    ''' count, increment and pick controls are disabled while it is selected.
    ''' </summary>
    Private Sub opThermalSag_CheckedChanged(sender As Object, e As EventArgs) Handles ThermalSagRadio.CheckedChanged
        ' Disable all other fields

        SecondGroup.Enabled = Not ThermalSagRadio.Checked

        ArgumentValueBox.Enabled = Not ThermalSagRadio.Checked

        CountBox.Enabled = Not ThermalSagRadio.Checked

        IncrementBox.Enabled = Not ThermalSagRadio.Checked

        Pick3rdPointsButton.Enabled = Not ThermalSagRadio.Checked

    End Sub

    Private Sub SagLinesCheck_CheckedChanged(sender As Object, e As EventArgs) Handles SagLinesCheck.CheckedChanged
        OneFourthSagLinesCheck.Enabled = SagLinesCheck.Checked
    End Sub

    ''' <summary>
    ''' IsCancelled is set only here, which lets this Cancel result be told apart from closing the
    ''' dialog. Diameter and checkbox states are still stored.
    ''' </summary>
    Private Sub ContinuousPickButton_Click(sender As Object, e As EventArgs) Handles ContinuousPickButton.Click
        Hide()
        DialogResult = DialogResult.Cancel

        Diameter = Val(DiameterBox.Text)

        DrawSagLines = SagLinesCheck.Checked

        DrawOneFourthSagLines = OneFourthSagLinesCheck.Checked

        IsCancelled = True
    End Sub

    ''' <summary>
    ''' Picks the first span end, one intermediate point and the second span end. A successful run
    ''' stores the last end in nextStartPoint, so the next call with countRun False starts from it.
    ''' countRun True or any cancelled prompt breaks that chain.
    ''' </summary>
    Public Shared Function PickPoints(countRun As Boolean) As System.Windows.Forms.DialogResult

        ' A counted run never reuses the previous end point.
        If countRun Then nextStartPoint = Nothing

        Dim da As Document = Bricscad.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim ed As Editor

        Dim pp As PromptPointOptions = New PromptPointOptions(StringTable.GetFragment149())

        ed = da.Editor

        pp.AllowNone = True

        ' New lists replace the shared ones, so SourcePoints is non-Nothing until RecomputeSpan
        ' unfolds the span or clears it.
        SpanPoints = New List(Of Point3d)()
        SourcePoints = New List(Of Point3d)()
        OtherPoints = New List(Of Point3d)()
        OtherSourcePoints = New List(Of Point3d)()

        Dim daPt As PromptPointResult

        Dim lhPoint As Point3d

        If Not nextStartPoint.HasValue Then
            daPt = ed.GetPoint(pp)
            If daPt.Status <> PromptStatus.OK Then
                nextStartPoint = Nothing
                Return System.Windows.Forms.DialogResult.Cancel
            End If
            lhPoint = daPt.Value
            SpanPoints.Add(lhPoint)
        Else
            lhPoint = nextStartPoint.Value
            SpanPoints.Add(nextStartPoint.Value)
        End If

        pp.UseBasePoint = True
        pp.BasePoint = lhPoint
        pp.Message = StringTable.GetFragment150()

        daPt = ed.GetPoint(pp)

        If daPt.Status = PromptStatus.OK Then
            lhPoint = daPt.Value
            pp.BasePoint = lhPoint

            ' The middle point goes into both lists raw. RecomputeSpan then re-checks it with a
            ' message on rejection, and an OK result is still returned even if the point was
            ' dropped.
            OtherPoints.Add(lhPoint)
            OtherSourcePoints.Add(lhPoint)

            pp.UseBasePoint = True
            pp.BasePoint = lhPoint
            pp.Message = StringTable.GetFragment151()

            daPt = ed.GetPoint(pp)

            If daPt.Status = PromptStatus.OK Then
                lhPoint = daPt.Value
                SpanPoints.Add(lhPoint)

                ' Stored before RecomputeSpan, so it is the raw picked point, not its profile
                ' form.
                nextStartPoint = lhPoint

                RecomputeSpan()

                If countRun Then CommandRunCount += 1

                Return System.Windows.Forms.DialogResult.OK
            End If
        End If

        ' Reached when the middle or end prompt ends without a point.
        nextStartPoint = Nothing

        Return System.Windows.Forms.DialogResult.Cancel
    End Function

End Class
End Namespace
