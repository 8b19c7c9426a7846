' Stand-in for the CAD host's geometry types (BricsCAD: Teigha.Geometry, AutoCAD: Autodesk.AutoCAD.Geometry).
' Only the members the plug-in calls; the geometry itself is computed for real.
Namespace Geometry

    Public Structure Point3d
        Public ReadOnly X, Y, Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub

        Public Function GetVectorTo(p As Point3d) As Vector3d
            Return New Vector3d(p.X - X, p.Y - Y, p.Z - Z)
        End Function

        Public Function DistanceTo(p As Point3d) As Double
            Return GetVectorTo(p).Length
        End Function
    End Structure

    Public Structure Point2d
        Public ReadOnly X, Y As Double

        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
    End Structure

    Public Structure Vector3d
        Public ReadOnly X, Y, Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub

        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(Dot(Me))
            End Get
        End Property

        Friend Function Dot(v As Vector3d) As Double
            Return X * v.X + Y * v.Y + Z * v.Z
        End Function
    End Structure

    ''' <summary>An unbounded line through two points.</summary>
    Public Class Line3d
        Private ReadOnly origin As Point3d
        Private ReadOnly direction As Vector3d

        Public Sub New(p1 As Point3d, p2 As Point3d)
            origin = p1
            direction = p1.GetVectorTo(p2)
        End Sub

        ''' <summary>The meeting point of the two lines, or an empty array when they are parallel or skew.</summary>
        Public Function IntersectWith(other As Line3d) As Point3d()
            Dim w = other.origin.GetVectorTo(origin)
            Dim a = direction.Dot(direction), b = direction.Dot(other.direction), c = other.direction.Dot(other.direction)
            Dim d = direction.Dot(w), e = other.direction.Dot(w)
            Dim den = a * c - b * b
            ' Parallel lines and the miss distance between skew lines are judged against fixed
            ' thresholds here, whereas the Teigha and AutoCAD IntersectWith overloads take a
            ' Tolerance argument or fall back on Tolerance.Global.
            If Math.Abs(den) <= 0.000000000001 * a * c Then Return New Point3d() {}
            Dim s = (b * e - c * d) / den, t = (a * e - b * d) / den
            Dim p = PointAt(s), q = other.PointAt(t)
            If p.DistanceTo(q) > 0.000000001 Then Return New Point3d() {}
            Return New Point3d() {p}
        End Function

        Private Function PointAt(s As Double) As Point3d
            Return New Point3d(origin.X + s * direction.X, origin.Y + s * direction.Y, origin.Z + s * direction.Z)
        End Function
    End Class

    ''' <summary>A full circle in the plane.</summary>
    Public Class CircularArc2d
        Private ReadOnly center As Point2d
        Private ReadOnly radius As Double

        Public Sub New(center As Point2d, radius As Double)
            Me.center = center
            Me.radius = radius
        End Sub

        ''' <summary>The crossing points of the two circles: none, one where they touch, or two.</summary>
        Public Function IntersectWith(other As CircularArc2d) As Point2d()
            Dim dx = other.center.X - center.X, dy = other.center.Y - center.Y
            Dim d = Math.Sqrt(dx * dx + dy * dy)
            ' This stub applies one fixed tolerance, whereas the host's
            ' CircularArc2d.IntersectWith takes a Tolerance argument or uses Tolerance.Global.
            Const tol As Double = 0.000000001
            If d < tol OrElse d > radius + other.radius + tol OrElse d < Math.Abs(radius - other.radius) - tol Then Return New Point2d() {}
            Dim a = (radius * radius - other.radius * other.radius + d * d) / (2 * d)
            Dim h = Math.Sqrt(Math.Max(0, radius * radius - a * a))
            Dim mx = center.X + a * dx / d, my = center.Y + a * dy / d
            If h <= tol Then Return New Point2d() {New Point2d(mx, my)}
            Return New Point2d() {New Point2d(mx + h * dy / d, my - h * dx / d), New Point2d(mx - h * dy / d, my + h * dx / d)}
        End Function
    End Class

End Namespace
