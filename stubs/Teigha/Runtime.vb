' Stand-in for the CAD host's runtime types (BricsCAD: Teigha.Runtime, AutoCAD: Autodesk.AutoCAD.Runtime).
Namespace Runtime

    ''' <summary>Marks a shared method as the LISP function GlobalName.</summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class LispFunctionAttribute
        Inherits Attribute

        Public ReadOnly Property GlobalName As String

        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class

    ''' <summary>Implemented by a plug-in; the host creates it and calls Initialize when it loads the plug-in.</summary>
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

End Namespace
