Partial Public Class Form1
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Components Is Nothing) Then
                Components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    ' Required by the Windows Form Designer
    Private Components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer. 
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnTest = New System.Windows.Forms.Button
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(208, 136)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.TabIndex = 0
        Me.btnTest.Text = "Test"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(16, 16)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(264, 112)
        Me.txtMessage.TabIndex = 1
        Me.txtMessage.Text = ""
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 166)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtMessage, Me.btnTest})
        Me.Name = "Form1"
        Me.Text = "Custom Constants"
        Me.ResumeLayout(False)

    End Sub
End Class
