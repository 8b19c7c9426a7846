Namespace BrimeBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CrossSectionLabel = New System.Windows.Forms.Label()
        Me.CrossSectionBox = New System.Windows.Forms.TextBox()
        Me.SelfWeightBox = New System.Windows.Forms.TextBox()
        Me.SelfWeightLabel = New System.Windows.Forms.Label()
        Me.ElasticModulusBox = New System.Windows.Forms.TextBox()
        Me.ElasticModulusLabel = New System.Windows.Forms.Label()
        Me.ThermalCoefficientBox = New System.Windows.Forms.TextBox()
        Me.ThermalCoefficientLabel = New System.Windows.Forms.Label()
        Me.InitTemperatureBox = New System.Windows.Forms.TextBox()
        Me.InitTemperatureLabel = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.FinalTemperatureBox = New System.Windows.Forms.TextBox()
        Me.FinalTemperatureLabel = New System.Windows.Forms.Label()
        Me.IceLoadBox = New System.Windows.Forms.TextBox()
        Me.IceLoadLabel = New System.Windows.Forms.Label()
        Me.InitTensionBox = New System.Windows.Forms.TextBox()
        Me.InitTensionLabel = New System.Windows.Forms.Label()
        Me.MaterialGroup = New System.Windows.Forms.GroupBox()
        Me.LoadGroup = New System.Windows.Forms.GroupBox()
        Me.SpanLabel = New System.Windows.Forms.Label()
        Me.SpanBox = New System.Windows.Forms.TextBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.LogBox = New System.Windows.Forms.TextBox()
        Me.MaterialGroup.SuspendLayout()
        Me.LoadGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrossSectionLabel
        '
        Me.CrossSectionLabel.AutoSize = True
        Me.CrossSectionLabel.Location = New System.Drawing.Point(15, 28)
        Me.CrossSectionLabel.Name = "lbArgument"
        Me.CrossSectionLabel.Size = New System.Drawing.Size(152, 13)
        Me.CrossSectionLabel.TabIndex = 5
        Me.CrossSectionLabel.Text = "Metal Cross Sectional Area:"
        '
        'CrossSectionBox
        '
        Me.CrossSectionBox.Location = New System.Drawing.Point(212, 25)
        Me.CrossSectionBox.Name = "txCrossSection"
        Me.CrossSectionBox.Size = New System.Drawing.Size(129, 20)
        Me.CrossSectionBox.TabIndex = 6
        Me.CrossSectionBox.Text = "46.883"
        '
        'SelfWeightBox
        '
        Me.SelfWeightBox.Location = New System.Drawing.Point(212, 54)
        Me.SelfWeightBox.Name = "txSelfWeight"
        Me.SelfWeightBox.Size = New System.Drawing.Size(129, 20)
        Me.SelfWeightBox.TabIndex = 6
        Me.SelfWeightBox.Text = "1.521"
        '
        'SelfWeightLabel
        '
        Me.SelfWeightLabel.AutoSize = True
        Me.SelfWeightLabel.Location = New System.Drawing.Point(15, 57)
        Me.SelfWeightLabel.Name = "Label2"
        Me.SelfWeightLabel.Size = New System.Drawing.Size(139, 13)
        Me.SelfWeightLabel.TabIndex = 5
        Me.SelfWeightLabel.Text = "Self-weight of the Cable:"
        '
        'ElasticModulusBox
        '
        Me.ElasticModulusBox.Location = New System.Drawing.Point(212, 84)
        Me.ElasticModulusBox.Name = "txEm"
        Me.ElasticModulusBox.Size = New System.Drawing.Size(129, 20)
        Me.ElasticModulusBox.TabIndex = 6
        Me.ElasticModulusBox.Text = "15946"
        '
        'ElasticModulusLabel
        '
        Me.ElasticModulusLabel.AutoSize = True
        Me.ElasticModulusLabel.Location = New System.Drawing.Point(15, 87)
        Me.ElasticModulusLabel.Name = "Label4"
        Me.ElasticModulusLabel.Size = New System.Drawing.Size(146, 13)
        Me.ElasticModulusLabel.TabIndex = 5
        Me.ElasticModulusLabel.Text = "Elasticity Modulus of Cable:"
        '
        'ThermalCoefficientBox
        '
        Me.ThermalCoefficientBox.Location = New System.Drawing.Point(212, 115)
        Me.ThermalCoefficientBox.Name = "txCoefficientOfThermal"
        Me.ThermalCoefficientBox.Size = New System.Drawing.Size(129, 20)
        Me.ThermalCoefficientBox.TabIndex = 6
        Me.ThermalCoefficientBox.Text = "23x10^-6"
        '
        'ThermalCoefficientLabel
        '
        Me.ThermalCoefficientLabel.AutoSize = True
        Me.ThermalCoefficientLabel.Location = New System.Drawing.Point(15, 118)
        Me.ThermalCoefficientLabel.Name = "Label6"
        Me.ThermalCoefficientLabel.Size = New System.Drawing.Size(184, 13)
        Me.ThermalCoefficientLabel.TabIndex = 5
        Me.ThermalCoefficientLabel.Text = "Coefficient of Thermal Expansion:"
        '
        'InitTemperatureBox
        '
        Me.InitTemperatureBox.Location = New System.Drawing.Point(212, 31)
        Me.InitTemperatureBox.Name = "txInitTemperature"
        Me.InitTemperatureBox.Size = New System.Drawing.Size(129, 20)
        Me.InitTemperatureBox.TabIndex = 6
        Me.InitTemperatureBox.Text = "15"
        '
        'InitTemperatureLabel
        '
        Me.InitTemperatureLabel.AutoSize = True
        Me.InitTemperatureLabel.Location = New System.Drawing.Point(15, 34)
        Me.InitTemperatureLabel.Name = "Label8"
        Me.InitTemperatureLabel.Size = New System.Drawing.Size(106, 13)
        Me.InitTemperatureLabel.TabIndex = 5
        Me.InitTemperatureLabel.Text = "Initial Temperature:"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(593, 409)
        Me.CancelButton.Name = "cmdCancel"
        Me.CancelButton.Size = New System.Drawing.Size(139, 40)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "CANCEL"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(423, 409)
        Me.OkButton.Name = "cmdOK"
        Me.OkButton.Size = New System.Drawing.Size(139, 40)
        Me.OkButton.TabIndex = 8
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'FinalTemperatureBox
        '
        Me.FinalTemperatureBox.Location = New System.Drawing.Point(212, 66)
        Me.FinalTemperatureBox.Name = "txFinalTemperature"
        Me.FinalTemperatureBox.Size = New System.Drawing.Size(129, 20)
        Me.FinalTemperatureBox.TabIndex = 6
        Me.FinalTemperatureBox.Text = "71.2"
        '
        'FinalTemperatureLabel
        '
        Me.FinalTemperatureLabel.AutoSize = True
        Me.FinalTemperatureLabel.Location = New System.Drawing.Point(15, 69)
        Me.FinalTemperatureLabel.Name = "Label10"
        Me.FinalTemperatureLabel.Size = New System.Drawing.Size(104, 13)
        Me.FinalTemperatureLabel.TabIndex = 5
        Me.FinalTemperatureLabel.Text = "Final Temperature:"
        '
        'IceLoadBox
        '
        Me.IceLoadBox.Location = New System.Drawing.Point(212, 101)
        Me.IceLoadBox.Name = "txIceLoad"
        Me.IceLoadBox.Size = New System.Drawing.Size(129, 20)
        Me.IceLoadBox.TabIndex = 6
        Me.IceLoadBox.Text = "0.000"
        '
        'IceLoadLabel
        '
        Me.IceLoadLabel.AutoSize = True
        Me.IceLoadLabel.Location = New System.Drawing.Point(15, 104)
        Me.IceLoadLabel.Name = "Label12"
        Me.IceLoadLabel.Size = New System.Drawing.Size(75, 13)
        Me.IceLoadLabel.TabIndex = 5
        Me.IceLoadLabel.Text = "Ice and Wind:"
        '
        'InitTensionBox
        '
        Me.InitTensionBox.Location = New System.Drawing.Point(212, 136)
        Me.InitTensionBox.Name = "txInitTension"
        Me.InitTensionBox.Size = New System.Drawing.Size(129, 20)
        Me.InitTensionBox.TabIndex = 6
        Me.InitTensionBox.Text = "0.000"
        '
        'InitTensionLabel
        '
        Me.InitTensionLabel.AutoSize = True
        Me.InitTensionLabel.Location = New System.Drawing.Point(15, 139)
        Me.InitTensionLabel.Name = "Label14"
        Me.InitTensionLabel.Size = New System.Drawing.Size(85, 13)
        Me.InitTensionLabel.TabIndex = 5
        Me.InitTensionLabel.Text = "Initial Tension (N):"
        '
        'MaterialGroup
        '
        Me.MaterialGroup.Controls.Add(Me.CrossSectionLabel)
        Me.MaterialGroup.Controls.Add(Me.CrossSectionBox)
        Me.MaterialGroup.Controls.Add(Me.SelfWeightBox)
        Me.MaterialGroup.Controls.Add(Me.SelfWeightLabel)
        Me.MaterialGroup.Controls.Add(Me.ElasticModulusBox)
        Me.MaterialGroup.Controls.Add(Me.ElasticModulusLabel)
        Me.MaterialGroup.Controls.Add(Me.ThermalCoefficientBox)
        Me.MaterialGroup.Controls.Add(Me.ThermalCoefficientLabel)
        Me.MaterialGroup.Location = New System.Drawing.Point(15, 12)
        Me.MaterialGroup.Name = "GroupBox1"
        Me.MaterialGroup.Size = New System.Drawing.Size(358, 150)
        Me.MaterialGroup.TabIndex = 9
        Me.MaterialGroup.TabStop = False
        Me.MaterialGroup.Text = "Input Arguments"
        '
        'LoadGroup
        '
        Me.LoadGroup.Controls.Add(Me.InitTemperatureLabel)
        Me.LoadGroup.Controls.Add(Me.InitTemperatureBox)
        Me.LoadGroup.Controls.Add(Me.FinalTemperatureBox)
        Me.LoadGroup.Controls.Add(Me.IceLoadBox)
        Me.LoadGroup.Controls.Add(Me.InitTensionLabel)
        Me.LoadGroup.Controls.Add(Me.InitTensionBox)
        Me.LoadGroup.Controls.Add(Me.IceLoadLabel)
        Me.LoadGroup.Controls.Add(Me.FinalTemperatureLabel)
        Me.LoadGroup.Location = New System.Drawing.Point(15, 168)
        Me.LoadGroup.Name = "GroupBox2"
        Me.LoadGroup.Size = New System.Drawing.Size(358, 168)
        Me.LoadGroup.TabIndex = 10
        Me.LoadGroup.TabStop = False
        Me.LoadGroup.Text = "Input Values"
        '
        'SpanLabel
        '
        Me.SpanLabel.AutoSize = True
        Me.SpanLabel.Location = New System.Drawing.Point(6, 28)
        Me.SpanLabel.Name = "Label1"
        Me.SpanLabel.Size = New System.Drawing.Size(49, 13)
        Me.SpanLabel.TabIndex = 11
        Me.SpanLabel.Text = "Span (m):"
        '
        'SpanBox
        '
        Me.SpanBox.Location = New System.Drawing.Point(68, 25)
        Me.SpanBox.Name = "txSpan"
        Me.SpanBox.Size = New System.Drawing.Size(139, 20)
        Me.SpanBox.TabIndex = 12
        Me.SpanBox.Text = "15"
        '
        'ResultGroup
        '
        Me.ResultGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGroup.Controls.Add(Me.CalculateButton)
        Me.ResultGroup.Controls.Add(Me.LogBox)
        Me.ResultGroup.Controls.Add(Me.SpanBox)
        Me.ResultGroup.Controls.Add(Me.SpanLabel)
        Me.ResultGroup.Location = New System.Drawing.Point(379, 12)
        Me.ResultGroup.Name = "GroupBox3"
        Me.ResultGroup.Size = New System.Drawing.Size(352, 384)
        Me.ResultGroup.TabIndex = 13
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Analysis Log"
        '
        'CalculateButton
        '
        Me.CalculateButton.Location = New System.Drawing.Point(213, 21)
        Me.CalculateButton.Name = "cmdCal"
        Me.CalculateButton.Size = New System.Drawing.Size(132, 27)
        Me.CalculateButton.TabIndex = 13
        Me.CalculateButton.Text = "Analysis Thermal Sag"
        Me.CalculateButton.UseVisualStyleBackColor = True
        '
        'LogBox
        '
        Me.LogBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogBox.Location = New System.Drawing.Point(9, 57)
        Me.LogBox.Multiline = True
        Me.LogBox.Name = "txLogs"
        Me.LogBox.ReadOnly = True
        Me.LogBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LogBox.Size = New System.Drawing.Size(337, 315)
        Me.LogBox.TabIndex = 12
        '
        'frmCalculator
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(744, 461)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.LoadGroup)
        Me.Controls.Add(Me.MaterialGroup)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimumSize = New System.Drawing.Size(760, 500)
        Me.Name = "frmCalculator"
        Me.Text = "Spigot Calculator"
        Me.MaterialGroup.ResumeLayout(False)
        Me.MaterialGroup.PerformLayout()
        Me.LoadGroup.ResumeLayout(False)
        Me.LoadGroup.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CrossSectionLabel As Label
    Friend WithEvents CrossSectionBox As TextBox
    Friend WithEvents SelfWeightBox As TextBox
    Friend WithEvents SelfWeightLabel As Label
    Friend WithEvents ElasticModulusBox As TextBox
    Friend WithEvents ElasticModulusLabel As Label
    Friend WithEvents ThermalCoefficientBox As TextBox
    Friend WithEvents ThermalCoefficientLabel As Label
    Friend WithEvents InitTemperatureBox As TextBox
    Friend WithEvents InitTemperatureLabel As Label
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents OkButton As Button
    Friend WithEvents FinalTemperatureBox As TextBox
    Friend WithEvents FinalTemperatureLabel As Label
    Friend WithEvents IceLoadBox As TextBox
    Friend WithEvents IceLoadLabel As Label
    Friend WithEvents InitTensionBox As TextBox
    Friend WithEvents InitTensionLabel As Label
    Friend WithEvents MaterialGroup As GroupBox
    Friend WithEvents LoadGroup As GroupBox
    Friend WithEvents SpanLabel As Label
    Friend WithEvents SpanBox As TextBox
    Friend WithEvents ResultGroup As GroupBox
    Friend WithEvents CalculateButton As Button
    Friend WithEvents LogBox As TextBox
End Class
End Namespace
