' Stand-in for the CAD host's application and document (BricsCAD: Bricscad.ApplicationServices,
' AutoCAD: Autodesk.AutoCAD.ApplicationServices). The host program itself is not rebuilt: there is one
' document, whose editor reads the command line from standard input.
Namespace ApplicationServices

    Public NotInheritable Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection

        Public Shared Function ShowModalDialog(form As Form) As DialogResult
            Return form.ShowDialog()
        End Function
    End Class

    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public ReadOnly Property Editor As New EditorInput.Editor

        Public Function LockDocument() As DocumentLock
            Return New DocumentLock
        End Function
    End Class

    ''' <summary>Held while the plug-in works on the document; there is nothing to lock here.</summary>
    Public Class DocumentLock
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
