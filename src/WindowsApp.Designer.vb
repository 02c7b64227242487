Partial Class WindowsApp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents AppendTableButton As System.Windows.Forms.Button
    Friend WithEvents RefreshTableButton As System.Windows.Forms.Button
    Friend WithEvents ClearTableButton As System.Windows.Forms.Button
    Friend WithEvents FrequenciesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InitDatabaseButton As System.Windows.Forms.Button
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WaveformNameLabel As System.Windows.Forms.Label
    Friend WithEvents WaveformNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShapeLabel As System.Windows.Forms.Label
    Friend WithEvents ShapeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RmsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RmsLabel As System.Windows.Forms.Label
    Friend WithEvents CalculateButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AppendTableButton = New System.Windows.Forms.Button
        Me.RefreshTableButton = New System.Windows.Forms.Button
        Me.ClearTableButton = New System.Windows.Forms.Button
        Me.FrequenciesTextBox = New System.Windows.Forms.TextBox
        Me.InitDatabaseButton = New System.Windows.Forms.Button
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.UserNameTextBox = New System.Windows.Forms.TextBox
        Me.WaveformNameLabel = New System.Windows.Forms.Label
        Me.WaveformNameTextBox = New System.Windows.Forms.TextBox
        Me.ShapeLabel = New System.Windows.Forms.Label
        Me.ShapeComboBox = New System.Windows.Forms.ComboBox
        Me.RmsTextBox = New System.Windows.Forms.TextBox
        Me.RmsLabel = New System.Windows.Forms.Label
        Me.CalculateButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'AppendTableButton
        '
        Me.AppendTableButton.Location = New System.Drawing.Point(16, 144)
        Me.AppendTableButton.Name = "AppendTableButton"
        Me.AppendTableButton.Size = New System.Drawing.Size(104, 32)
        Me.AppendTableButton.TabIndex = 0
        Me.AppendTableButton.Text = "Append entry"
        '
        'RefreshTableButton
        '
        Me.RefreshTableButton.Location = New System.Drawing.Point(240, 144)
        Me.RefreshTableButton.Name = "RefreshTableButton"
        Me.RefreshTableButton.Size = New System.Drawing.Size(96, 32)
        Me.RefreshTableButton.TabIndex = 1
        Me.RefreshTableButton.Text = "View all entries"
        '
        'ClearTableButton
        '
        Me.ClearTableButton.Location = New System.Drawing.Point(128, 144)
        Me.ClearTableButton.Name = "ClearTableButton"
        Me.ClearTableButton.Size = New System.Drawing.Size(96, 32)
        Me.ClearTableButton.TabIndex = 3
        Me.ClearTableButton.Text = "Clear all entries"
        '
        'FrequenciesTextBox
        '
        Me.FrequenciesTextBox.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.FrequenciesTextBox.Location = New System.Drawing.Point(16, 184)
        Me.FrequenciesTextBox.Multiline = True
        Me.FrequenciesTextBox.Name = "FrequenciesTextBox"
        Me.FrequenciesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FrequenciesTextBox.Size = New System.Drawing.Size(432, 176)
        Me.FrequenciesTextBox.TabIndex = 4
        Me.FrequenciesTextBox.Text = ""
        '
        'InitDatabaseButton
        '
        Me.InitDatabaseButton.Location = New System.Drawing.Point(352, 144)
        Me.InitDatabaseButton.Name = "InitDatabaseButton"
        Me.InitDatabaseButton.Size = New System.Drawing.Size(96, 32)
        Me.InitDatabaseButton.TabIndex = 5
        Me.InitDatabaseButton.Text = "Reinitialize database"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.Location = New System.Drawing.Point(16, 8)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(96, 16)
        Me.UserNameLabel.TabIndex = 6
        Me.UserNameLabel.Text = "User name:"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Location = New System.Drawing.Point(120, 8)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(152, 20)
        Me.UserNameTextBox.TabIndex = 7
        Me.UserNameTextBox.Text = ""
        '
        'WaveformNameLabel
        '
        Me.WaveformNameLabel.Location = New System.Drawing.Point(16, 40)
        Me.WaveformNameLabel.Name = "WaveformNameLabel"
        Me.WaveformNameLabel.Size = New System.Drawing.Size(96, 16)
        Me.WaveformNameLabel.TabIndex = 8
        Me.WaveformNameLabel.Text = "Waveform name:"
        '
        'WaveformNameTextBox
        '
        Me.WaveformNameTextBox.Location = New System.Drawing.Point(120, 40)
        Me.WaveformNameTextBox.Name = "WaveformNameTextBox"
        Me.WaveformNameTextBox.Size = New System.Drawing.Size(152, 20)
        Me.WaveformNameTextBox.TabIndex = 9
        Me.WaveformNameTextBox.Text = ""
        '
        'ShapeLabel
        '
        Me.ShapeLabel.Location = New System.Drawing.Point(16, 72)
        Me.ShapeLabel.Name = "ShapeLabel"
        Me.ShapeLabel.Size = New System.Drawing.Size(88, 16)
        Me.ShapeLabel.TabIndex = 10
        Me.ShapeLabel.Text = "Shape:"
        '
        'ShapeComboBox
        '
        Me.ShapeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShapeComboBox.Location = New System.Drawing.Point(120, 72)
        Me.ShapeComboBox.Name = "ShapeComboBox"
        Me.ShapeComboBox.Size = New System.Drawing.Size(152, 21)
        Me.ShapeComboBox.Sorted = True
        Me.ShapeComboBox.TabIndex = 11
        '
        'RmsTextBox
        '
        Me.RmsTextBox.Location = New System.Drawing.Point(120, 104)
        Me.RmsTextBox.Name = "RmsTextBox"
        Me.RmsTextBox.ReadOnly = True
        Me.RmsTextBox.Size = New System.Drawing.Size(152, 20)
        Me.RmsTextBox.TabIndex = 12
        Me.RmsTextBox.Text = ""
        '
        'RmsLabel
        '
        Me.RmsLabel.Location = New System.Drawing.Point(16, 104)
        Me.RmsLabel.Name = "RmsLabel"
        Me.RmsLabel.Size = New System.Drawing.Size(88, 16)
        Me.RmsLabel.TabIndex = 13
        Me.RmsLabel.Text = "RMS:"
        '
        'CalculateButton
        '
        Me.CalculateButton.Location = New System.Drawing.Point(288, 8)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(104, 32)
        Me.CalculateButton.TabIndex = 14
        Me.CalculateButton.Text = "Calculate"
        '
        'WindowsApp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 373)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CalculateButton, Me.RmsLabel, Me.RmsTextBox, Me.ShapeComboBox, Me.ShapeLabel, _
                Me.WaveformNameTextBox, Me.WaveformNameLabel, Me.UserNameTextBox, Me.UserNameLabel, Me.InitDatabaseButton, Me.FrequenciesTextBox, _
                Me.ClearTableButton, Me.RefreshTableButton, Me.AppendTableButton})
        Me.Name = "WindowsApp"
        Me.Text = "WindowsApp"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
