' The plug-in's resources: the texts and the number format of the thermal sag calculator (Resources.resx).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ToStringDec() As String
            Get
                Return ResourceManager.GetString("ToStringDec")
            End Get
        End Property

        Friend ReadOnly Property msg_catch_err() As String
            Get
                Return ResourceManager.GetString("msg_catch_err")
            End Get
        End Property

        Friend ReadOnly Property msg_load_saved_values_failed() As String
            Get
                Return ResourceManager.GetString("msg_load_saved_values_failed")
            End Get
        End Property

        Friend ReadOnly Property msg_save_failed() As String
            Get
                Return ResourceManager.GetString("msg_save_failed")
            End Get
        End Property

        Friend ReadOnly Property tx_analyzing_results() As String
            Get
                Return ResourceManager.GetString("tx_analyzing_results")
            End Get
        End Property

        Friend ReadOnly Property tx_b_result() As String
            Get
                Return ResourceManager.GetString("tx_b_result")
            End Get
        End Property

        Friend ReadOnly Property tx_c_result() As String
            Get
                Return ResourceManager.GetString("tx_c_result")
            End Get
        End Property

        Friend ReadOnly Property tx_result() As String
            Get
                Return ResourceManager.GetString("tx_result")
            End Get
        End Property

        Friend ReadOnly Property tx_span() As String
            Get
                Return ResourceManager.GetString("tx_span")
            End Get
        End Property

        Friend ReadOnly Property tx_span_unit_with_newline() As String
            Get
                Return ResourceManager.GetString("tx_span_unit_with_newline")
            End Get
        End Property

        Friend ReadOnly Property tx_sythentic() As String
            Get
                Return ResourceManager.GetString("tx_sythentic")
            End Get
        End Property

        Friend ReadOnly Property tx_thermal_analyzing_start() As String
            Get
                Return ResourceManager.GetString("tx_thermal_analyzing_start")
            End Get
        End Property

        Friend ReadOnly Property tx_thermal_sag() As String
            Get
                Return ResourceManager.GetString("tx_thermal_sag")
            End Get
        End Property

        Friend ReadOnly Property tx_unit_with_newline() As String
            Get
                Return ResourceManager.GetString("tx_unit_with_newline")
            End Get
        End Property

    End Module
End Namespace
