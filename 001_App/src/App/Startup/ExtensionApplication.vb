Imports Teigha.Runtime

Namespace App.Startup
    ''' <summary>
    ''' The entry the CAD host creates when it loads the plug-in.
    ''' </summary>
    Public Class ExtensionApplication
        Implements IExtensionApplication

        Public Sub Initialize() Implements IExtensionApplication.Initialize
            Bootstrap.Run()
        End Sub

        Public Sub Terminate() Implements IExtensionApplication.Terminate
        End Sub

    End Class
End Namespace
