' Initialize is empty; Start activates Commons4 with a string-table value.
Imports Toolbox

Namespace Catenary
Friend Class Bootstrap
  Public Shared Sub Initialize()

  End Sub
  Public Shared Sub Start()
    Commons4.Activate(App.Text.StringTable.GetFragment152())
  End Sub

End Class
End Namespace
