' Stand-in for the Toolbox library's Commons4: the licence check and the architectural length format.
Public NotInheritable Class Commons4

    ''' <summary>Licence activation. There is no licence server here: it always refuses.</summary>
    Public Shared Function Activate(key As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Writes a length in inches as feet and inches to 1/denominator inch, such as 12'-6 1/2".
    ''' zeroFeet writes 0'- before lengths under a foot; spacedDash writes the dash as " - ".
    ''' </summary>
    Public Shared Function LengthToArchitecture(length As Double, withFeet As Boolean, withInchMark As Boolean,
                                                denominator As Integer, zeroFeet As Boolean, spacedDash As Boolean) As String
        Dim units = CLng(Math.Round(Math.Abs(length) * denominator))
        Dim inches = units \ denominator, numerator = units Mod denominator, feet = 0L
        If withFeet Then feet = inches \ 12 : inches = inches Mod 12
        Dim divisor = Gcd(numerator, denominator)
        Dim text = If(numerator = 0, inches.ToString(), If(inches = 0, "", inches & " ") & (numerator \ divisor) & "/" & (denominator \ divisor))
        If withInchMark Then text &= """"
        If withFeet AndAlso (feet > 0 OrElse zeroFeet) Then text = feet & "'" & If(spacedDash, " - ", "-") & text
        Return If(length < 0 AndAlso units > 0, "-", "") & text
    End Function

    Private Shared Function Gcd(a As Long, b As Long) As Long
        Return If(b = 0, a, Gcd(b, a Mod b))
    End Function

End Class
