<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(config))
        OK_Button = New Button()
        Cancel_Button = New Button()
        Label1 = New Label()
        Label2 = New Label()
        hsapicodebox = New TextBox()
        Button1 = New Button()
        chknotify = New CheckBox()
        chkplay = New CheckBox()
        chkmute = New CheckBox()
        chkidle = New CheckBox()
        chkmode = New ComboBox()
        Label3 = New Label()
        chkfloat = New CheckBox()
        SuspendLayout()
        ' 
        ' OK_Button
        ' 
        OK_Button.Anchor = AnchorStyles.None
        OK_Button.Location = New Point(679, 747)
        OK_Button.Margin = New Padding(6, 7, 6, 7)
        OK_Button.Name = "OK_Button"
        OK_Button.Size = New Size(241, 57)
        OK_Button.TabIndex = 0
        OK_Button.Text = "Save"
        ' 
        ' Cancel_Button
        ' 
        Cancel_Button.Anchor = AnchorStyles.None
        Cancel_Button.Location = New Point(426, 747)
        Cancel_Button.Margin = New Padding(6, 7, 6, 7)
        Cancel_Button.Name = "Cancel_Button"
        Cancel_Button.Size = New Size(241, 57)
        Cancel_Button.TabIndex = 12
        Cancel_Button.Text = "Cancel"
        ' 
        ' Label1
        ' 
        Label1.Location = New Point(24, 32)
        Label1.Name = "Label1"
        Label1.Size = New Size(885, 143)
        Label1.TabIndex = 1
        Label1.Text = resources.GetString("Label1.Text")
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(24, 219)
        Label2.Name = "Label2"
        Label2.Size = New Size(209, 32)
        Label2.TabIndex = 2
        Label2.Text = "Sybetec API Code:"
        ' 
        ' hsapicodebox
        ' 
        hsapicodebox.Location = New Point(239, 219)
        hsapicodebox.Name = "hsapicodebox"
        hsapicodebox.Size = New Size(610, 39)
        hsapicodebox.TabIndex = 3
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(865, 218)
        Button1.Name = "Button1"
        Button1.Size = New Size(55, 40)
        Button1.TabIndex = 4
        Button1.Text = "?"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' chknotify
        ' 
        chknotify.AutoSize = True
        chknotify.Location = New Point(24, 297)
        chknotify.Name = "chknotify"
        chknotify.Size = New Size(473, 36)
        chknotify.TabIndex = 5
        chknotify.Text = "Enable chat and dashboard notifications"
        chknotify.UseVisualStyleBackColor = True
        ' 
        ' chkplay
        ' 
        chkplay.AutoSize = True
        chkplay.Location = New Point(24, 365)
        chkplay.Name = "chkplay"
        chkplay.Size = New Size(290, 36)
        chkplay.TabIndex = 6
        chkplay.Text = "Play notification sound"
        chkplay.UseVisualStyleBackColor = True
        ' 
        ' chkmute
        ' 
        chkmute.AutoSize = True
        chkmute.Location = New Point(24, 430)
        chkmute.Name = "chkmute"
        chkmute.Size = New Size(431, 36)
        chkmute.TabIndex = 7
        chkmute.Text = "Mute notification when PC is locked"
        chkmute.UseVisualStyleBackColor = True
        ' 
        ' chkidle
        ' 
        chkidle.AutoSize = True
        chkidle.Location = New Point(24, 500)
        chkidle.Name = "chkidle"
        chkidle.Size = New Size(687, 36)
        chkidle.TabIndex = 8
        chkidle.Text = "Keep me online in Sybetec chat while I am active on this PC"
        chkidle.UseVisualStyleBackColor = True
        ' 
        ' chkmode
        ' 
        chkmode.DropDownStyle = ComboBoxStyle.DropDownList
        chkmode.FormattingEnabled = True
        chkmode.ImeMode = ImeMode.NoControl
        chkmode.Items.AddRange(New Object() {"Show number of online visitors", "Show website total pageviews"})
        chkmode.Location = New Point(24, 579)
        chkmode.MaxDropDownItems = 5
        chkmode.Name = "chkmode"
        chkmode.Size = New Size(431, 40)
        chkmode.TabIndex = 9
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(461, 582)
        Label3.Name = "Label3"
        Label3.Size = New Size(159, 32)
        Label3.TabIndex = 10
        Label3.Text = "in widget box"
        ' 
        ' chkfloat
        ' 
        chkfloat.AutoSize = True
        chkfloat.Location = New Point(24, 658)
        chkfloat.Name = "chkfloat"
        chkfloat.Size = New Size(318, 36)
        chkfloat.TabIndex = 11
        chkfloat.Text = "Show floating widget box"
        chkfloat.UseVisualStyleBackColor = True
        ' 
        ' config
        ' 
        AcceptButton = OK_Button
        AutoScaleDimensions = New SizeF(13F, 32F)
        CancelButton = Cancel_Button
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(943, 820)
        Controls.Add(chkfloat)
        Controls.Add(OK_Button)
        Controls.Add(Cancel_Button)
        Controls.Add(Label3)
        Controls.Add(chkmode)
        Controls.Add(chkidle)
        Controls.Add(chkmute)
        Controls.Add(chkplay)
        Controls.Add(chknotify)
        Controls.Add(Button1)
        Controls.Add(hsapicodebox)
        Controls.Add(Label2)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Margin = New Padding(6, 7, 6, 7)
        MaximizeBox = False
        MinimizeBox = False
        Name = "config"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "ElteZa Configuration"
        TopMost = True
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents hsapicodebox As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents chknotify As CheckBox
    Friend WithEvents chkplay As CheckBox
    Friend WithEvents chkmute As CheckBox
    Friend WithEvents chkidle As CheckBox
    Friend WithEvents chkmode As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents chkfloat As CheckBox
End Class
