Imports Toolbox

Namespace Catenary
Friend Class Bootstrap
  Public Shared Sub Initialize()

  End Sub
  Public Shared Sub Start()
    ' Activates the licence with the product key on every Start call.
    Commons4.Activate(ba.ActivationKeys.ProductKey())
  End Sub

End Class
End Namespace
