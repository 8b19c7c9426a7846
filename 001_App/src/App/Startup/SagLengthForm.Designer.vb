Imports App.Text

Namespace App.Startup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SagLengthForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SagLengthForm))
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.IncrementBox = New System.Windows.Forms.TextBox()
        Me.CountBox = New System.Windows.Forms.TextBox()
        Me.ThermalSagRadio = New System.Windows.Forms.RadioButton()
        Me.InclineSagRadio = New System.Windows.Forms.RadioButton()
        Me.IncrementLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.ArgumentLabel = New System.Windows.Forms.Label()
        Me.ArgumentValueBox = New System.Windows.Forms.TextBox()
        Me.SagRadio = New System.Windows.Forms.RadioButton()
        Me.LengthRadio = New System.Windows.Forms.RadioButton()
        Me.Pick3rdPointsButton = New System.Windows.Forms.Button()
        Me.DiameterBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.PickPointsButton = New System.Windows.Forms.Button()
        Me.SecondGroup = New System.Windows.Forms.GroupBox()
        Me.TensionRadio2 = New System.Windows.Forms.RadioButton()
        Me.SecondPicture = New System.Windows.Forms.PictureBox()
        Me.InclineSagRadio2 = New System.Windows.Forms.RadioButton()
        Me.OtherLabel = New System.Windows.Forms.Label()
        Me.LengthRadio2 = New System.Windows.Forms.RadioButton()
        Me.SagRadio2 = New System.Windows.Forms.RadioButton()
        Me.OtherPointsLabel = New System.Windows.Forms.Label()
        Me.PointsLabel = New System.Windows.Forms.Label()
        Me.ThirdPointDescLabel = New System.Windows.Forms.Label()
        Me.ThirdGroup = New System.Windows.Forms.GroupBox()
        Me.SagLinesCheck = New System.Windows.Forms.CheckBox()
        Me.ContinuousPickButton = New System.Windows.Forms.Button()
        Me.ThirdPicture = New System.Windows.Forms.PictureBox()
        Me.HeaderPicture = New System.Windows.Forms.PictureBox()
        Me.OneFourthSagLinesCheck = New System.Windows.Forms.CheckBox()
        Me.InputGroup.SuspendLayout()
        Me.SecondGroup.SuspendLayout()
        CType(Me.SecondPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdGroup.SuspendLayout()
        CType(Me.ThirdPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(653, 627)
        Me.CancelButton.Name = StringTable.GetFragment32()
        Me.CancelButton.Size = New System.Drawing.Size(135, 38)
        Me.CancelButton.TabIndex = 0
        Me.CancelButton.Text = StringTable.GetFragment33()
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Enabled = False
        Me.OkButton.Location = New System.Drawing.Point(501, 627)
        Me.OkButton.Name = StringTable.GetFragment34()
        Me.OkButton.Size = New System.Drawing.Size(135, 38)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = StringTable.GetFragment35()
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'InputGroup
        '
        Me.InputGroup.Controls.Add(Me.IncrementBox)
        Me.InputGroup.Controls.Add(Me.CountBox)
        Me.InputGroup.Controls.Add(Me.ThermalSagRadio)
        Me.InputGroup.Controls.Add(Me.InclineSagRadio)
        Me.InputGroup.Controls.Add(Me.IncrementLabel)
        Me.InputGroup.Controls.Add(Me.CountLabel)
        Me.InputGroup.Controls.Add(Me.ArgumentLabel)
        Me.InputGroup.Controls.Add(Me.ArgumentValueBox)
        Me.InputGroup.Controls.Add(Me.SagRadio)
        Me.InputGroup.Controls.Add(Me.LengthRadio)
        Me.InputGroup.Enabled = False
        Me.InputGroup.Location = New System.Drawing.Point(12, 76)
        Me.InputGroup.Name = StringTable.GetFragment47()
        Me.InputGroup.Size = New System.Drawing.Size(379, 159)
        Me.InputGroup.TabIndex = 3
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = StringTable.GetFragment75()
        '
        'IncrementBox
        '
        Me.IncrementBox.Location = New System.Drawing.Point(221, 126)
        Me.IncrementBox.Name = StringTable.GetFragment76()
        Me.IncrementBox.Size = New System.Drawing.Size(149, 20)
        Me.IncrementBox.TabIndex = 6
        '
        'CountBox
        '
        Me.CountBox.Location = New System.Drawing.Point(221, 79)
        Me.CountBox.Name = StringTable.GetFragment77()
        Me.CountBox.Size = New System.Drawing.Size(149, 20)
        Me.CountBox.TabIndex = 5
        Me.CountBox.Text = StringTable.GetFragment17()
        '
        'ThermalSagRadio
        '
        Me.ThermalSagRadio.AutoSize = True
        Me.ThermalSagRadio.Location = New System.Drawing.Point(21, 129)
        Me.ThermalSagRadio.Name = StringTable.GetFragment78()
        Me.ThermalSagRadio.Size = New System.Drawing.Size(169, 17)
        Me.ThermalSagRadio.TabIndex = 2
        Me.ThermalSagRadio.TabStop = True
        Me.ThermalSagRadio.Text = StringTable.GetFragment79()
        Me.ThermalSagRadio.UseVisualStyleBackColor = True
        '
        'InclineSagRadio
        '
        Me.InclineSagRadio.AutoSize = True
        Me.InclineSagRadio.Location = New System.Drawing.Point(21, 97)
        Me.InclineSagRadio.Name = StringTable.GetFragment80()
        Me.InclineSagRadio.Size = New System.Drawing.Size(78, 17)
        Me.InclineSagRadio.TabIndex = 2
        Me.InclineSagRadio.TabStop = True
        Me.InclineSagRadio.Text = StringTable.GetFragment81()
        Me.InclineSagRadio.UseVisualStyleBackColor = True
        '
        'IncrementLabel
        '
        Me.IncrementLabel.AutoSize = True
        Me.IncrementLabel.Location = New System.Drawing.Point(218, 109)
        Me.IncrementLabel.Name = StringTable.GetFragment22()
        Me.IncrementLabel.Size = New System.Drawing.Size(54, 13)
        Me.IncrementLabel.TabIndex = 4
        Me.IncrementLabel.Text = StringTable.GetFragment82()
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(218, 62)
        Me.CountLabel.Name = StringTable.GetFragment83()
        Me.CountLabel.Size = New System.Drawing.Size(131, 13)
        Me.CountLabel.TabIndex = 4
        Me.CountLabel.Text = StringTable.GetFragment84()
        '
        'ArgumentLabel
        '
        Me.ArgumentLabel.AutoSize = True
        Me.ArgumentLabel.Location = New System.Drawing.Point(218, 16)
        Me.ArgumentLabel.Name = StringTable.GetFragment12()
        Me.ArgumentLabel.Size = New System.Drawing.Size(114, 13)
        Me.ArgumentLabel.TabIndex = 4
        Me.ArgumentLabel.Text = StringTable.GetFragment85()
        '
        'ArgumentValueBox
        '
        Me.ArgumentValueBox.Location = New System.Drawing.Point(221, 33)
        Me.ArgumentValueBox.Name = StringTable.GetFragment86()
        Me.ArgumentValueBox.Size = New System.Drawing.Size(149, 20)
        Me.ArgumentValueBox.TabIndex = 4
        '
        'SagRadio
        '
        Me.SagRadio.AutoSize = True
        Me.SagRadio.Location = New System.Drawing.Point(21, 64)
        Me.SagRadio.Name = StringTable.GetFragment87()
        Me.SagRadio.Size = New System.Drawing.Size(44, 17)
        Me.SagRadio.TabIndex = 1
        Me.SagRadio.TabStop = True
        Me.SagRadio.Text = StringTable.GetFragment88()
        Me.SagRadio.UseVisualStyleBackColor = True
        '
        'LengthRadio
        '
        Me.LengthRadio.AutoSize = True
        Me.LengthRadio.Location = New System.Drawing.Point(21, 32)
        Me.LengthRadio.Name = StringTable.GetFragment89()
        Me.LengthRadio.Size = New System.Drawing.Size(58, 17)
        Me.LengthRadio.TabIndex = 0
        Me.LengthRadio.TabStop = True
        Me.LengthRadio.Text = StringTable.GetFragment90()
        Me.LengthRadio.UseVisualStyleBackColor = True
        '
        'Pick3rdPointsButton
        '
        Me.Pick3rdPointsButton.Location = New System.Drawing.Point(6, 19)
        Me.Pick3rdPointsButton.Name = StringTable.GetFragment91()
        Me.Pick3rdPointsButton.Size = New System.Drawing.Size(211, 36)
        Me.Pick3rdPointsButton.TabIndex = 0
        Me.Pick3rdPointsButton.Text = StringTable.GetFragment92()
        Me.Pick3rdPointsButton.UseVisualStyleBackColor = True
        '
        'DiameterBox
        '
        Me.DiameterBox.Location = New System.Drawing.Point(174, 378)
        Me.DiameterBox.Name = StringTable.GetFragment93()
        Me.DiameterBox.Size = New System.Drawing.Size(161, 20)
        Me.DiameterBox.TabIndex = 5
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(12, 381)
        Me.TitleLabel.Name = StringTable.GetFragment51()
        Me.TitleLabel.Size = New System.Drawing.Size(140, 13)
        Me.TitleLabel.TabIndex = 4
        Me.TitleLabel.Text = StringTable.GetFragment94()
        '
        'PickPointsButton
        '
        Me.PickPointsButton.Location = New System.Drawing.Point(12, 12)
        Me.PickPointsButton.Name = StringTable.GetFragment95()
        Me.PickPointsButton.Size = New System.Drawing.Size(379, 38)
        Me.PickPointsButton.TabIndex = 2
        Me.PickPointsButton.Text = StringTable.GetFragment96()
        Me.PickPointsButton.UseVisualStyleBackColor = True
        '
        'SecondGroup
        '
        Me.SecondGroup.Controls.Add(Me.TensionRadio2)
        Me.SecondGroup.Controls.Add(Me.SecondPicture)
        Me.SecondGroup.Controls.Add(Me.InclineSagRadio2)
        Me.SecondGroup.Controls.Add(Me.OtherLabel)
        Me.SecondGroup.Controls.Add(Me.LengthRadio2)
        Me.SecondGroup.Controls.Add(Me.SagRadio2)
        Me.SecondGroup.Enabled = False
        Me.SecondGroup.Location = New System.Drawing.Point(18, 426)
        Me.SecondGroup.Name = StringTable.GetFragment49()
        Me.SecondGroup.Size = New System.Drawing.Size(769, 195)
        Me.SecondGroup.TabIndex = 7
        Me.SecondGroup.TabStop = False
        Me.SecondGroup.Text = StringTable.GetFragment97()
        '
        'TensionRadio2
        '
        Me.TensionRadio2.AutoSize = True
        Me.TensionRadio2.Location = New System.Drawing.Point(12, 155)
        Me.TensionRadio2.Name = StringTable.GetFragment98()
        Me.TensionRadio2.Size = New System.Drawing.Size(125, 17)
        Me.TensionRadio2.TabIndex = 3
        Me.TensionRadio2.TabStop = True
        Me.TensionRadio2.Text = StringTable.GetFragment99()
        Me.TensionRadio2.UseVisualStyleBackColor = True
        '
        'SecondPicture
        '
        Me.SecondPicture.InitialImage = Nothing
        Me.SecondPicture.Location = New System.Drawing.Point(267, 12)
        Me.SecondPicture.Name = StringTable.GetFragment100()
        Me.SecondPicture.Size = New System.Drawing.Size(496, 175)
        Me.SecondPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SecondPicture.TabIndex = 7
        Me.SecondPicture.TabStop = False
        '
        'InclineSagRadio2
        '
        Me.InclineSagRadio2.AutoSize = True
        Me.InclineSagRadio2.Location = New System.Drawing.Point(12, 121)
        Me.InclineSagRadio2.Name = StringTable.GetFragment101()
        Me.InclineSagRadio2.Size = New System.Drawing.Size(78, 17)
        Me.InclineSagRadio2.TabIndex = 2
        Me.InclineSagRadio2.TabStop = True
        Me.InclineSagRadio2.Text = StringTable.GetFragment81()
        Me.InclineSagRadio2.UseVisualStyleBackColor = True
        '
        'OtherLabel
        '
        Me.OtherLabel.Location = New System.Drawing.Point(9, 19)
        Me.OtherLabel.Name = StringTable.GetFragment102()
        Me.OtherLabel.Size = New System.Drawing.Size(239, 34)
        Me.OtherLabel.TabIndex = 4
        Me.OtherLabel.Text = StringTable.GetFragment103()
        '
        'LengthRadio2
        '
        Me.LengthRadio2.AutoSize = True
        Me.LengthRadio2.Location = New System.Drawing.Point(12, 56)
        Me.LengthRadio2.Name = StringTable.GetFragment104()
        Me.LengthRadio2.Size = New System.Drawing.Size(58, 17)
        Me.LengthRadio2.TabIndex = 0
        Me.LengthRadio2.TabStop = True
        Me.LengthRadio2.Text = StringTable.GetFragment90()
        Me.LengthRadio2.UseVisualStyleBackColor = True
        '
        'SagRadio2
        '
        Me.SagRadio2.AutoSize = True
        Me.SagRadio2.Location = New System.Drawing.Point(12, 88)
        Me.SagRadio2.Name = StringTable.GetFragment105()
        Me.SagRadio2.Size = New System.Drawing.Size(44, 17)
        Me.SagRadio2.TabIndex = 1
        Me.SagRadio2.TabStop = True
        Me.SagRadio2.Text = StringTable.GetFragment88()
        Me.SagRadio2.UseVisualStyleBackColor = True
        '
        'OtherPointsLabel
        '
        Me.OtherPointsLabel.AutoSize = True
        Me.OtherPointsLabel.Location = New System.Drawing.Point(12, 53)
        Me.OtherPointsLabel.Name = StringTable.GetFragment106()
        Me.OtherPointsLabel.Size = New System.Drawing.Size(16, 13)
        Me.OtherPointsLabel.TabIndex = 8
        Me.OtherPointsLabel.Text = StringTable.GetFragment107()
        Me.OtherPointsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PointsLabel
        '
        Me.PointsLabel.Location = New System.Drawing.Point(404, 16)
        Me.PointsLabel.Name = StringTable.GetFragment18()
        Me.PointsLabel.Size = New System.Drawing.Size(133, 49)
        Me.PointsLabel.TabIndex = 10
        Me.PointsLabel.Text = StringTable.GetFragment108()
        Me.PointsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThirdPointDescLabel
        '
        Me.ThirdPointDescLabel.Location = New System.Drawing.Point(6, 58)
        Me.ThirdPointDescLabel.Name = StringTable.GetFragment109()
        Me.ThirdPointDescLabel.Size = New System.Drawing.Size(364, 53)
        Me.ThirdPointDescLabel.TabIndex = 9
        Me.ThirdPointDescLabel.Text = StringTable.GetFragment110()
        Me.ThirdPointDescLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThirdGroup
        '
        Me.ThirdGroup.Controls.Add(Me.Pick3rdPointsButton)
        Me.ThirdGroup.Controls.Add(Me.ThirdPointDescLabel)
        Me.ThirdGroup.Location = New System.Drawing.Point(12, 241)
        Me.ThirdGroup.Name = StringTable.GetFragment54()
        Me.ThirdGroup.Size = New System.Drawing.Size(379, 118)
        Me.ThirdGroup.TabIndex = 4
        Me.ThirdGroup.TabStop = False
        Me.ThirdGroup.Text = StringTable.GetFragment111()
        '
        'SagLinesCheck
        '
        Me.SagLinesCheck.AutoSize = True
        Me.SagLinesCheck.Location = New System.Drawing.Point(407, 381)
        Me.SagLinesCheck.Name = StringTable.GetFragment112()
        Me.SagLinesCheck.Size = New System.Drawing.Size(255, 17)
        Me.SagLinesCheck.TabIndex = 6
        Me.SagLinesCheck.Text = StringTable.GetFragment113()
        Me.SagLinesCheck.UseVisualStyleBackColor = True
        '
        'ContinuousPickButton
        '
        Me.ContinuousPickButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContinuousPickButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ContinuousPickButton.Location = New System.Drawing.Point(12, 627)
        Me.ContinuousPickButton.Name = StringTable.GetFragment114()
        Me.ContinuousPickButton.Size = New System.Drawing.Size(391, 38)
        Me.ContinuousPickButton.TabIndex = 1
        Me.ContinuousPickButton.Text = StringTable.GetFragment115()
        Me.ContinuousPickButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ContinuousPickButton.UseVisualStyleBackColor = True
        '
        'ThirdPicture
        '
        Me.ThirdPicture.Location = New System.Drawing.Point(543, 12)
        Me.ThirdPicture.Name = StringTable.GetFragment116()
        Me.ThirdPicture.Size = New System.Drawing.Size(244, 58)
        Me.ThirdPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ThirdPicture.TabIndex = 9
        Me.ThirdPicture.TabStop = False
        '
        'HeaderPicture
        '
        Me.HeaderPicture.InitialImage = Nothing
        Me.HeaderPicture.Location = New System.Drawing.Point(407, 76)
        Me.HeaderPicture.Name = StringTable.GetFragment117()
        Me.HeaderPicture.Size = New System.Drawing.Size(381, 283)
        Me.HeaderPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HeaderPicture.TabIndex = 2
        Me.HeaderPicture.TabStop = False
        '
        'OneFourthSagLinesCheck
        '
        Me.OneFourthSagLinesCheck.AutoSize = True
        Me.OneFourthSagLinesCheck.Location = New System.Drawing.Point(427, 403)
        Me.OneFourthSagLinesCheck.Name = StringTable.GetFragment118()
        Me.OneFourthSagLinesCheck.Size = New System.Drawing.Size(232, 17)
        Me.OneFourthSagLinesCheck.TabIndex = 6
        Me.OneFourthSagLinesCheck.Text = StringTable.GetFragment119()
        Me.OneFourthSagLinesCheck.UseVisualStyleBackColor = True
        '
        'SagLengthForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(800, 677)
        Me.Controls.Add(Me.ContinuousPickButton)
        Me.Controls.Add(Me.OneFourthSagLinesCheck)
        Me.Controls.Add(Me.SagLinesCheck)
        Me.Controls.Add(Me.ThirdGroup)
        Me.Controls.Add(Me.PointsLabel)
        Me.Controls.Add(Me.ThirdPicture)
        Me.Controls.Add(Me.SecondGroup)
        Me.Controls.Add(Me.OtherPointsLabel)
        Me.Controls.Add(Me.HeaderPicture)
        Me.Controls.Add(Me.PickPointsButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.DiameterBox)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(StringTable.GetFragment120()), System.Drawing.Icon)
        Me.Name = StringTable.GetFragment121()
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringTable.GetFragment122()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.SecondGroup.ResumeLayout(False)
        Me.SecondGroup.PerformLayout()
        CType(Me.SecondPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdGroup.ResumeLayout(False)
        CType(Me.ThirdPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderPicture As System.Windows.Forms.PictureBox
    Friend WithEvents InclineSagRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SagRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DiameterBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents PickPointsButton As System.Windows.Forms.Button
    Friend WithEvents IncrementBox As System.Windows.Forms.TextBox
    Friend WithEvents CountBox As System.Windows.Forms.TextBox
    Friend WithEvents IncrementLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents ArgumentLabel As System.Windows.Forms.Label
    Friend WithEvents ArgumentValueBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SecondGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LengthRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents InclineSagRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents OtherLabel As System.Windows.Forms.Label
    Friend WithEvents SagRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents TensionRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents OtherPointsLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdPicture As System.Windows.Forms.PictureBox
    Friend WithEvents PointsLabel As System.Windows.Forms.Label
    Friend WithEvents Pick3rdPointsButton As System.Windows.Forms.Button
    Friend WithEvents ThirdPointDescLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SagLinesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ContinuousPickButton As System.Windows.Forms.Button
    Friend WithEvents ThermalSagRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OneFourthSagLinesCheck As System.Windows.Forms.CheckBox
End Class
End Namespace
