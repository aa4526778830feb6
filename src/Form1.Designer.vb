<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbParameter = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbBefehl = New System.Windows.Forms.TextBox()
        Me.Receive = New System.Windows.Forms.TextBox()
        Me.btSenden = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btStartStop_MessageSink = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbTimeStamp = New System.Windows.Forms.TextBox()
        Me.tbReceiveMS = New System.Windows.Forms.TextBox()
        Me.cbSSL = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbBenutzer = New System.Windows.Forms.TextBox()
        Me.lbIPS_IP = New System.Windows.Forms.Label()
        Me.tbIPS_IP = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(20, 90)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(455, 355)
        Me.TabControl1.TabIndex = 28
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.tbParameter)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.tbBefehl)
        Me.TabPage1.Controls.Add(Me.Receive)
        Me.TabPage1.Controls.Add(Me.btSenden)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(447, 329)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Request / Response"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Parameter"
        '
        'tbParameter
        '
        Me.tbParameter.Location = New System.Drawing.Point(90, 40)
        Me.tbParameter.Name = "tbParameter"
        Me.tbParameter.Size = New System.Drawing.Size(181, 20)
        Me.tbParameter.TabIndex = 38
        Me.tbParameter.Text = "55145"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Befehl:"
        '
        'tbBefehl
        '
        Me.tbBefehl.Location = New System.Drawing.Point(90, 14)
        Me.tbBefehl.Name = "tbBefehl"
        Me.tbBefehl.Size = New System.Drawing.Size(181, 20)
        Me.tbBefehl.TabIndex = 36
        Me.tbBefehl.Text = "IPS_RunScript"
        '
        'Receive
        '
        Me.Receive.Location = New System.Drawing.Point(25, 71)
        Me.Receive.Multiline = True
        Me.Receive.Name = "Receive"
        Me.Receive.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Receive.Size = New System.Drawing.Size(398, 245)
        Me.Receive.TabIndex = 29
        '
        'btSenden
        '
        Me.btSenden.Location = New System.Drawing.Point(277, 14)
        Me.btSenden.Name = "btSenden"
        Me.btSenden.Size = New System.Drawing.Size(134, 45)
        Me.btSenden.TabIndex = 28
        Me.btSenden.Text = "Senden"
        Me.btSenden.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btStartStop_MessageSink)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.tbTimeStamp)
        Me.TabPage2.Controls.Add(Me.tbReceiveMS)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(447, 329)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "MessageSink"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btStartStop_MessageSink
        '
        Me.btStartStop_MessageSink.Location = New System.Drawing.Point(277, 14)
        Me.btStartStop_MessageSink.Name = "btStartStop_MessageSink"
        Me.btStartStop_MessageSink.Size = New System.Drawing.Size(134, 45)
        Me.btStartStop_MessageSink.TabIndex = 45
        Me.btStartStop_MessageSink.Text = "Start / Stop"
        Me.btStartStop_MessageSink.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Zeitstempel"
        '
        'tbTimeStamp
        '
        Me.tbTimeStamp.Location = New System.Drawing.Point(90, 26)
        Me.tbTimeStamp.Name = "tbTimeStamp"
        Me.tbTimeStamp.Size = New System.Drawing.Size(181, 20)
        Me.tbTimeStamp.TabIndex = 43
        Me.tbTimeStamp.Text = "0"
        '
        'tbReceiveMS
        '
        Me.tbReceiveMS.Location = New System.Drawing.Point(25, 71)
        Me.tbReceiveMS.Multiline = True
        Me.tbReceiveMS.Name = "tbReceiveMS"
        Me.tbReceiveMS.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbReceiveMS.Size = New System.Drawing.Size(398, 245)
        Me.tbReceiveMS.TabIndex = 40
        '
        'cbSSL
        '
        Me.cbSSL.AutoSize = True
        Me.cbSSL.Location = New System.Drawing.Point(295, 15)
        Me.cbSSL.Name = "cbSSL"
        Me.cbSSL.Size = New System.Drawing.Size(72, 17)
        Me.cbSSL.TabIndex = 47
        Me.cbSSL.Text = "SSL aktiv"
        Me.cbSSL.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Passwort:"
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(90, 64)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(181, 20)
        Me.tbPassword.TabIndex = 45
        Me.tbPassword.Text = "YOUR_PASSWORD"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Benutzer:"
        '
        'tbBenutzer
        '
        Me.tbBenutzer.Location = New System.Drawing.Point(90, 38)
        Me.tbBenutzer.Name = "tbBenutzer"
        Me.tbBenutzer.Size = New System.Drawing.Size(181, 20)
        Me.tbBenutzer.TabIndex = 43
        Me.tbBenutzer.Text = "user@mail.example"
        '
        'lbIPS_IP
        '
        Me.lbIPS_IP.AutoSize = True
        Me.lbIPS_IP.Location = New System.Drawing.Point(20, 15)
        Me.lbIPS_IP.Name = "lbIPS_IP"
        Me.lbIPS_IP.Size = New System.Drawing.Size(40, 13)
        Me.lbIPS_IP.TabIndex = 42
        Me.lbIPS_IP.Text = "IPS-IP:"
        '
        'tbIPS_IP
        '
        Me.tbIPS_IP.Location = New System.Drawing.Point(90, 12)
        Me.tbIPS_IP.Name = "tbIPS_IP"
        Me.tbIPS_IP.Size = New System.Drawing.Size(181, 20)
        Me.tbIPS_IP.TabIndex = 41
        Me.tbIPS_IP.Text = "192.168.2.104"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 461)
        Me.Controls.Add(Me.cbSSL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbBenutzer)
        Me.Controls.Add(Me.lbIPS_IP)
        Me.Controls.Add(Me.tbIPS_IP)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbParameter As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbBefehl As System.Windows.Forms.TextBox
    Friend WithEvents Receive As System.Windows.Forms.TextBox
    Friend WithEvents btSenden As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cbSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents lbIPS_IP As System.Windows.Forms.Label
    Friend WithEvents tbIPS_IP As System.Windows.Forms.TextBox
    Friend WithEvents btStartStop_MessageSink As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbTimeStamp As System.Windows.Forms.TextBox
    Friend WithEvents tbReceiveMS As System.Windows.Forms.TextBox

End Class
