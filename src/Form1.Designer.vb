<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.btnThrowEx = New System.Windows.Forms.Button()
        Me.tbFromAddress = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbFromName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbToName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbToAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSMTPHost = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbPass = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnThrowEx
        '
        Me.btnThrowEx.Location = New System.Drawing.Point(177, 219)
        Me.btnThrowEx.Name = "btnThrowEx"
        Me.btnThrowEx.Size = New System.Drawing.Size(107, 34)
        Me.btnThrowEx.TabIndex = 0
        Me.btnThrowEx.Text = "Throw ex"
        Me.btnThrowEx.UseVisualStyleBackColor = True
        '
        'tbFromAddress
        '
        Me.tbFromAddress.Location = New System.Drawing.Point(121, 59)
        Me.tbFromAddress.Name = "tbFromAddress"
        Me.tbFromAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbFromAddress.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(177, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Email Settings"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "'From' Address:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(237, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "'From' Name:"
        '
        'tbFromName
        '
        Me.tbFromName.Location = New System.Drawing.Point(327, 59)
        Me.tbFromName.Name = "tbFromName"
        Me.tbFromName.Size = New System.Drawing.Size(100, 20)
        Me.tbFromName.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(237, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "'To' Name:"
        '
        'tbToName
        '
        Me.tbToName.Location = New System.Drawing.Point(327, 98)
        Me.tbToName.Name = "tbToName"
        Me.tbToName.Size = New System.Drawing.Size(100, 20)
        Me.tbToName.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "'To' Address:"
        '
        'tbToAddress
        '
        Me.tbToAddress.Location = New System.Drawing.Point(121, 98)
        Me.tbToAddress.Name = "tbToAddress"
        Me.tbToAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbToAddress.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(237, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Port:"
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(327, 137)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(100, 20)
        Me.tbPort.TabIndex = 12
        Me.tbPort.Text = "587"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "SMTP Host:"
        '
        'tbSMTPHost
        '
        Me.tbSMTPHost.Location = New System.Drawing.Point(121, 137)
        Me.tbSMTPHost.Name = "tbSMTPHost"
        Me.tbSMTPHost.Size = New System.Drawing.Size(100, 20)
        Me.tbSMTPHost.TabIndex = 10
        Me.tbSMTPHost.Text = "smtp.gmail.com"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Password:"
        '
        'tbPass
        '
        Me.tbPass.Location = New System.Drawing.Point(121, 176)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(100, 20)
        Me.tbPass.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 274)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbPass)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbPort)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbSMTPHost)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbToName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbToAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbFromName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbFromAddress)
        Me.Controls.Add(Me.btnThrowEx)
        Me.Name = "Form1"
        Me.Text = "EHF Test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnThrowEx As System.Windows.Forms.Button
    Friend WithEvents tbFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbFromName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbToName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbToAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbSMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbPass As System.Windows.Forms.TextBox

End Class
