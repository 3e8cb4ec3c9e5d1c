<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectValue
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
        Me.cboValues = New System.Windows.Forms.ComboBox()
        Me.btnOkay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboValues
        '
        Me.cboValues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboValues.FormattingEnabled = True
        Me.cboValues.Location = New System.Drawing.Point(4, 6)
        Me.cboValues.Name = "cboValues"
        Me.cboValues.Size = New System.Drawing.Size(86, 176)
        Me.cboValues.TabIndex = 0
        '
        'btnOkay
        '
        Me.btnOkay.Location = New System.Drawing.Point(96, 6)
        Me.btnOkay.Name = "btnOkay"
        Me.btnOkay.Size = New System.Drawing.Size(38, 23)
        Me.btnOkay.TabIndex = 1
        Me.btnOkay.Text = "OK"
        Me.btnOkay.UseVisualStyleBackColor = True
        '
        'frmSelectValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(139, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOkay)
        Me.Controls.Add(Me.cboValues)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSelectValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select a Value"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboValues As System.Windows.Forms.ComboBox
    Friend WithEvents btnOkay As System.Windows.Forms.Button
End Class
