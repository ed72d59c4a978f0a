Partial Class CompressLevel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents rdLow As System.Windows.Forms.RadioButton
    Friend WithEvents rdMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdHigh As System.Windows.Forms.RadioButton
    Friend WithEvents rdCustom As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rdLow = New System.Windows.Forms.RadioButton
        Me.rdMedium = New System.Windows.Forms.RadioButton
        Me.rdHigh = New System.Windows.Forms.RadioButton
        Me.rdCustom = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rdLow
        '
        Me.rdLow.Location = New System.Drawing.Point(4, 4)
        Me.rdLow.Name = "rdLow"
        Me.rdLow.Size = New System.Drawing.Size(92, 22)
        Me.rdLow.TabIndex = 0
        Me.rdLow.Text = "Low"
        '
        'rdMedium
        '
        Me.rdMedium.Location = New System.Drawing.Point(98, 4)
        Me.rdMedium.Name = "rdMedium"
        Me.rdMedium.Size = New System.Drawing.Size(92, 22)
        Me.rdMedium.TabIndex = 1
        Me.rdMedium.Text = "Medium"
        '
        'rdHigh
        '
        Me.rdHigh.Location = New System.Drawing.Point(192, 4)
        Me.rdHigh.Name = "rdHigh"
        Me.rdHigh.Size = New System.Drawing.Size(92, 22)
        Me.rdHigh.TabIndex = 2
        Me.rdHigh.Text = "High"
        '
        'rdCustom
        '
        Me.rdCustom.Location = New System.Drawing.Point(286, 4)
        Me.rdCustom.Name = "rdCustom"
        Me.rdCustom.Size = New System.Drawing.Size(96, 22)
        Me.rdCustom.TabIndex = 3
        Me.rdCustom.Text = "Custom"
        '
        'CompressLevel
        '
        Me.Controls.Add(Me.rdLow)
        Me.Controls.Add(Me.rdMedium)
        Me.Controls.Add(Me.rdHigh)
        Me.Controls.Add(Me.rdCustom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CompressLevel"
        Me.Size = New System.Drawing.Size(386, 30)
        Me.ResumeLayout(False)

    End Sub

End Class
