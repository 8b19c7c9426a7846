' Stand-in for the CAD host program's LISP command line. Started with the plug-in's DLL, it loads it,
' creates its IExtensionApplication and calls Initialize, then reads LISP calls from standard input,
' one a line, such as (l+GetCatenaryInput T nil), and prints what each returns as LISP.
Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions

Public Module Host

    Private ReadOnly Functions As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)

    Public Function Main(args As String()) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: mono <host>.exe <plug-in>.dll")
            Return 2
        End If
        Load(args(0))
        Do
            Dim line = Console.ReadLine()
            If line Is Nothing Then Return 0
            If line.Trim() <> "" Then Console.WriteLine(Evaluate(line))
        Loop
    End Function

    ''' <summary>Loads the plug-in, starts its IExtensionApplication and registers its LISP functions.</summary>
    Public Sub Load(path As String)
        Dim plugin = Assembly.LoadFrom(path)
        For Each t In plugin.GetTypes()
            If GetType(IExtensionApplication).IsAssignableFrom(t) AndAlso t.IsClass Then
                DirectCast(Activator.CreateInstance(t), IExtensionApplication).Initialize()
            End If
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                Dim a = m.GetCustomAttribute(Of LispFunctionAttribute)()
                If a IsNot Nothing Then Functions(a.GlobalName) = m
            Next
        Next
    End Sub

    ''' <summary>Calls one LISP line such as (name T nil 2 1.5 "text") and returns its value printed as LISP.</summary>
    Public Function Evaluate(line As String) As String
        Dim tokens = Regex.Matches(line, """(?:[^""\\]|\\.)*""|[()]|[^\s()]+").Cast(Of Match)().Select(Function(m) m.Value).ToList()
        If tokens.Count < 3 OrElse tokens(0) <> "(" OrElse tokens(tokens.Count - 1) <> ")" Then Return "; error: malformed call"
        Dim method As MethodInfo = Nothing
        If Not Functions.TryGetValue(tokens(1), method) Then Return "; error: no function definition: " & tokens(1)
        Dim args = tokens.Skip(2).Take(tokens.Count - 3).Select(AddressOf ToTypedValue).ToArray()
        Return ToLisp(method.Invoke(Nothing, New Object() {If(args.Length = 0, Nothing, New ResultBuffer(args))}))
    End Function

    Private Function ToTypedValue(atom As String) As TypedValue
        Dim i As Integer, d As Double
        If atom.Equals("T", StringComparison.OrdinalIgnoreCase) Then Return New TypedValue(5021, True)
        If atom.Equals("nil", StringComparison.OrdinalIgnoreCase) Then Return New TypedValue(5019)
        If atom.StartsWith("""") Then Return New TypedValue(5005, Regex.Unescape(atom.Substring(1, atom.Length - 2)))
        If Integer.TryParse(atom, NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return New TypedValue(5010, i)
        If Double.TryParse(atom, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return New TypedValue(5001, d)
        Throw New ArgumentException("unsupported atom: " & atom)
    End Function

    Private Function ToLisp(result As Object) As String
        If TypeOf result Is TypedValue Then Return ToLisp(DirectCast(result, TypedValue))
        If TypeOf result Is ResultBuffer Then
            Dim text As New Text.StringBuilder("(")
            For Each v In DirectCast(result, ResultBuffer).AsArray()
                Dim atom = ToLisp(v)
                If text(text.Length - 1) <> "("c AndAlso atom <> ")" Then text.Append(" ")
                text.Append(atom)
            Next
            Return text.Append(")").ToString()
        End If
        Return "nil"
    End Function

    Private Function ToLisp(v As TypedValue) As String
        Select Case v.TypeCode
            Case 5016 : Return "("
            Case 5017 : Return ")"
            Case 5019 : Return "nil"
            Case 5021 : Return "T"
            Case 5005 : Return """" & CStr(v.Value).Replace("\", "\\").Replace("""", "\""") & """"
            Case 5009
                Dim p = DirectCast(v.Value, Point3d)
                Return "(" & Number(p.X) & " " & Number(p.Y) & " " & Number(p.Z) & ")"
            Case 5001 : Return Number(CDbl(v.Value))
            Case Else : Return Convert.ToString(v.Value, CultureInfo.InvariantCulture)
        End Select
    End Function

    Private Function Number(d As Double) As String
        Return d.ToString("0.0#####", CultureInfo.InvariantCulture)
    End Function

End Module
