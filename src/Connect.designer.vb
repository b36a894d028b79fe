<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Connect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Connect))
        Me.CloseBtn = New System.Windows.Forms.Button
        Me.lblComport = New System.Windows.Forms.Label
        Me.portComboBox = New System.Windows.Forms.ComboBox
        Me.connectBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        Me.CloseBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CloseBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseBtn.Location = New System.Drawing.Point(158, 122)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(90, 40)
        Me.CloseBtn.TabIndex = 42
        Me.CloseBtn.Text = "Disconnect Controller"
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'lblComport
        '
        Me.lblComport.AutoSize = True
        Me.lblComport.BackColor = System.Drawing.Color.Transparent
        Me.lblComport.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComport.Location = New System.Drawing.Point(73, 37)
        Me.lblComport.Name = "lblComport"
        Me.lblComport.Size = New System.Drawing.Size(123, 16)
        Me.lblComport.TabIndex = 41
        Me.lblComport.Text = "Select COM Port"
        '
        'portComboBox
        '
        Me.portComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.portComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.portComboBox.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.portComboBox.FormattingEnabled = True
        Me.portComboBox.Location = New System.Drawing.Point(75, 69)
        Me.portComboBox.Name = "portComboBox"
        Me.portComboBox.Size = New System.Drawing.Size(120, 24)
        Me.portComboBox.TabIndex = 40
        '
        'connectBtn
        '
        Me.connectBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.connectBtn.CausesValidation = False
        Me.connectBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.connectBtn.Location = New System.Drawing.Point(18, 122)
        Me.connectBtn.Name = "connectBtn"
        Me.connectBtn.Size = New System.Drawing.Size(90, 40)
        Me.connectBtn.TabIndex = 39
        Me.connectBtn.Text = "Connect Controller"
        Me.connectBtn.UseVisualStyleBackColor = True
        '
        'Connect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(264, 196)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.lblComport)
        Me.Controls.Add(Me.portComboBox)
        Me.Controls.Add(Me.connectBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Connect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connect"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
    Friend WithEvents lblComport As System.Windows.Forms.Label
    Friend WithEvents portComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents connectBtn As System.Windows.Forms.Button
End Class
