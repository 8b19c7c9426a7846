' Run calls Toolbox.Commons4.Activate with fragment 152 from StringTable; Reset does nothing.
Namespace App.Startup
    Friend Class Bootstrap

        Public Shared Sub Run()
            Toolbox.Commons4.Activate(App.Text.StringTable.GetFragment152())
        End Sub

        Public Shared Sub Reset()
        End Sub

    End Class
End Namespace
