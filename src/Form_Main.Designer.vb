<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.TextBox_HostOrIP = New System.Windows.Forms.TextBox
        Me.Label_HostOrIP = New System.Windows.Forms.Label
        Me.Label_Timeout = New System.Windows.Forms.Label
        Me.Button_StartStop = New System.Windows.Forms.Button
        Me.CheckBox_Continuously = New System.Windows.Forms.CheckBox
        Me.TextBox_File = New System.Windows.Forms.TextBox
        Me.Label_File = New System.Windows.Forms.Label
        Me.Label_RepeatEvery = New System.Windows.Forms.Label
        Me.NumericUpDown_RepeatEvery = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_Timeout = New System.Windows.Forms.NumericUpDown
        Me.Button_File = New System.Windows.Forms.Button
        Me.RichTextBox_Result = New System.Windows.Forms.RichTextBox
        Me.Label_Result = New System.Windows.Forms.Label
        Me.Timer_Ping = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip_Form_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_ClearResults = New System.Windows.Forms.Button
        Me.NumericUpDown_TTL = New System.Windows.Forms.NumericUpDown
        Me.LinkLabel_SyreTor = New System.Windows.Forms.LinkLabel
        Me.Button_Traceroute = New System.Windows.Forms.Button
        Me.Button_Lookup = New System.Windows.Forms.Button
        Me.SaveFileDialog_Form_Main = New System.Windows.Forms.SaveFileDialog
        Me.Button_Help = New System.Windows.Forms.Button
        Me.Label_Errors = New System.Windows.Forms.Label
        Me.Label_TTL = New System.Windows.Forms.Label
        CType(Me.NumericUpDown_RepeatEvery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Timeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_TTL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox_HostOrIP
        '
        Me.TextBox_HostOrIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_HostOrIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_HostOrIP.Location = New System.Drawing.Point(167, 12)
        Me.TextBox_HostOrIP.Name = "TextBox_HostOrIP"
        Me.TextBox_HostOrIP.Size = New System.Drawing.Size(305, 20)
        Me.TextBox_HostOrIP.TabIndex = 2
        Me.TextBox_HostOrIP.Text = "127.0.0.1"
        Me.ToolTip_Form_Main.SetToolTip(Me.TextBox_HostOrIP, "Enter a hostname or ip-address as target.")
        '
        'Label_HostOrIP
        '
        Me.Label_HostOrIP.AutoSize = True
        Me.Label_HostOrIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_HostOrIP.Location = New System.Drawing.Point(12, 15)
        Me.Label_HostOrIP.Name = "Label_HostOrIP"
        Me.Label_HostOrIP.Size = New System.Drawing.Size(144, 13)
        Me.Label_HostOrIP.TabIndex = 1
        Me.Label_HostOrIP.Text = "Hostname or ip-address:"
        '
        'Label_Timeout
        '
        Me.Label_Timeout.AutoSize = True
        Me.Label_Timeout.Location = New System.Drawing.Point(81, 41)
        Me.Label_Timeout.Name = "Label_Timeout"
        Me.Label_Timeout.Size = New System.Drawing.Size(75, 13)
        Me.Label_Timeout.TabIndex = 5
        Me.Label_Timeout.Text = "Timeout in ms:"
        '
        'Button_StartStop
        '
        Me.Button_StartStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_StartStop.Location = New System.Drawing.Point(458, 97)
        Me.Button_StartStop.Name = "Button_StartStop"
        Me.Button_StartStop.Size = New System.Drawing.Size(120, 28)
        Me.Button_StartStop.TabIndex = 16
        Me.Button_StartStop.Tag = "always_enabled"
        Me.Button_StartStop.Text = "Start ping"
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_StartStop, "Start/Stop the ping.")
        Me.Button_StartStop.UseVisualStyleBackColor = True
        '
        'CheckBox_Continuously
        '
        Me.CheckBox_Continuously.AutoSize = True
        Me.CheckBox_Continuously.Location = New System.Drawing.Point(15, 73)
        Me.CheckBox_Continuously.Name = "CheckBox_Continuously"
        Me.CheckBox_Continuously.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox_Continuously.TabIndex = 9
        Me.CheckBox_Continuously.Text = "Continuously"
        Me.ToolTip_Form_Main.SetToolTip(Me.CheckBox_Continuously, "Activate to continuously ping the target.")
        Me.CheckBox_Continuously.UseVisualStyleBackColor = True
        '
        'TextBox_File
        '
        Me.TextBox_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_File.Enabled = False
        Me.TextBox_File.Location = New System.Drawing.Point(167, 71)
        Me.TextBox_File.Name = "TextBox_File"
        Me.TextBox_File.ReadOnly = True
        Me.TextBox_File.Size = New System.Drawing.Size(375, 20)
        Me.TextBox_File.TabIndex = 11
        Me.TextBox_File.Tag = "Continuously_enable"
        '
        'Label_File
        '
        Me.Label_File.AutoSize = True
        Me.Label_File.Enabled = False
        Me.Label_File.Location = New System.Drawing.Point(104, 74)
        Me.Label_File.Name = "Label_File"
        Me.Label_File.Size = New System.Drawing.Size(52, 13)
        Me.Label_File.TabIndex = 10
        Me.Label_File.Tag = "Continuously_enable"
        Me.Label_File.Text = "to log-file:"
        Me.Label_File.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_RepeatEvery
        '
        Me.Label_RepeatEvery.AutoSize = True
        Me.Label_RepeatEvery.Enabled = False
        Me.Label_RepeatEvery.Location = New System.Drawing.Point(33, 102)
        Me.Label_RepeatEvery.Name = "Label_RepeatEvery"
        Me.Label_RepeatEvery.Size = New System.Drawing.Size(123, 13)
        Me.Label_RepeatEvery.TabIndex = 13
        Me.Label_RepeatEvery.Tag = "Continuously_enable"
        Me.Label_RepeatEvery.Text = "Repeat every (seconds):"
        '
        'NumericUpDown_RepeatEvery
        '
        Me.NumericUpDown_RepeatEvery.Enabled = False
        Me.NumericUpDown_RepeatEvery.Location = New System.Drawing.Point(167, 100)
        Me.NumericUpDown_RepeatEvery.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown_RepeatEvery.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_RepeatEvery.Name = "NumericUpDown_RepeatEvery"
        Me.NumericUpDown_RepeatEvery.Size = New System.Drawing.Size(67, 20)
        Me.NumericUpDown_RepeatEvery.TabIndex = 14
        Me.NumericUpDown_RepeatEvery.Tag = "Continuously_enable"
        Me.ToolTip_Form_Main.SetToolTip(Me.NumericUpDown_RepeatEvery, "Repeat the ping in this interval.")
        Me.NumericUpDown_RepeatEvery.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_Timeout
        '
        Me.NumericUpDown_Timeout.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Timeout.Location = New System.Drawing.Point(167, 39)
        Me.NumericUpDown_Timeout.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_Timeout.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Timeout.Name = "NumericUpDown_Timeout"
        Me.NumericUpDown_Timeout.Size = New System.Drawing.Size(67, 20)
        Me.NumericUpDown_Timeout.TabIndex = 6
        Me.ToolTip_Form_Main.SetToolTip(Me.NumericUpDown_Timeout, "Timeout in milliseconds for the ping. The default value is 1000 ms.")
        Me.NumericUpDown_Timeout.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Button_File
        '
        Me.Button_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_File.Enabled = False
        Me.Button_File.Location = New System.Drawing.Point(548, 71)
        Me.Button_File.Name = "Button_File"
        Me.Button_File.Size = New System.Drawing.Size(30, 20)
        Me.Button_File.TabIndex = 12
        Me.Button_File.Tag = "Continuously_enable"
        Me.Button_File.Text = "..."
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_File, "Choose a log-file to save the results.")
        Me.Button_File.UseVisualStyleBackColor = True
        '
        'RichTextBox_Result
        '
        Me.RichTextBox_Result.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Result.Location = New System.Drawing.Point(15, 159)
        Me.RichTextBox_Result.Name = "RichTextBox_Result"
        Me.RichTextBox_Result.ReadOnly = True
        Me.RichTextBox_Result.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox_Result.Size = New System.Drawing.Size(563, 136)
        Me.RichTextBox_Result.TabIndex = 18
        Me.RichTextBox_Result.Tag = "always_enabled"
        Me.RichTextBox_Result.Text = ""
        Me.ToolTip_Form_Main.SetToolTip(Me.RichTextBox_Result, "Displays the last results.")
        '
        'Label_Result
        '
        Me.Label_Result.AutoSize = True
        Me.Label_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Result.Location = New System.Drawing.Point(12, 143)
        Me.Label_Result.Name = "Label_Result"
        Me.Label_Result.Size = New System.Drawing.Size(63, 13)
        Me.Label_Result.TabIndex = 17
        Me.Label_Result.Text = "Last results:"
        '
        'Timer_Ping
        '
        Me.Timer_Ping.Enabled = True
        Me.Timer_Ping.Interval = 500
        '
        'ToolTip_Form_Main
        '
        Me.ToolTip_Form_Main.AutoPopDelay = 10000
        Me.ToolTip_Form_Main.InitialDelay = 500
        Me.ToolTip_Form_Main.ReshowDelay = 100
        '
        'Button_ClearResults
        '
        Me.Button_ClearResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_ClearResults.Location = New System.Drawing.Point(12, 295)
        Me.Button_ClearResults.Name = "Button_ClearResults"
        Me.Button_ClearResults.Size = New System.Drawing.Size(50, 22)
        Me.Button_ClearResults.TabIndex = 19
        Me.Button_ClearResults.Text = "clear"
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_ClearResults, "Clears the results.")
        Me.Button_ClearResults.UseVisualStyleBackColor = True
        '
        'NumericUpDown_TTL
        '
        Me.NumericUpDown_TTL.Location = New System.Drawing.Point(303, 39)
        Me.NumericUpDown_TTL.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_TTL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_TTL.Name = "NumericUpDown_TTL"
        Me.NumericUpDown_TTL.Size = New System.Drawing.Size(67, 20)
        Me.NumericUpDown_TTL.TabIndex = 8
        Me.ToolTip_Form_Main.SetToolTip(Me.NumericUpDown_TTL, "The number of times the Ping can be forwarded. The default TTL is 128.")
        Me.NumericUpDown_TTL.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'LinkLabel_SyreTor
        '
        Me.LinkLabel_SyreTor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_SyreTor.AutoSize = True
        Me.LinkLabel_SyreTor.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel_SyreTor.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel_SyreTor.Location = New System.Drawing.Point(483, 143)
        Me.LinkLabel_SyreTor.Name = "LinkLabel_SyreTor"
        Me.LinkLabel_SyreTor.Size = New System.Drawing.Size(95, 13)
        Me.LinkLabel_SyreTor.TabIndex = 20
        Me.LinkLabel_SyreTor.TabStop = True
        Me.LinkLabel_SyreTor.Tag = "always_enabled"
        Me.LinkLabel_SyreTor.Text = "www.sampletools.example"
        Me.ToolTip_Form_Main.SetToolTip(Me.LinkLabel_SyreTor, "Go to ""Sample Tools"" Homepage")
        Me.LinkLabel_SyreTor.VisitedLinkColor = System.Drawing.SystemColors.ControlText
        '
        'Button_Traceroute
        '
        Me.Button_Traceroute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Traceroute.Location = New System.Drawing.Point(533, 10)
        Me.Button_Traceroute.Name = "Button_Traceroute"
        Me.Button_Traceroute.Size = New System.Drawing.Size(45, 22)
        Me.Button_Traceroute.TabIndex = 4
        Me.Button_Traceroute.Text = "Trace"
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_Traceroute, "Traces the route to the host.")
        Me.Button_Traceroute.UseVisualStyleBackColor = True
        '
        'Button_Lookup
        '
        Me.Button_Lookup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Lookup.Location = New System.Drawing.Point(482, 10)
        Me.Button_Lookup.Name = "Button_Lookup"
        Me.Button_Lookup.Size = New System.Drawing.Size(45, 22)
        Me.Button_Lookup.TabIndex = 3
        Me.Button_Lookup.Text = "Look"
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_Lookup, "Shows the ip-address(es) of the host.")
        Me.Button_Lookup.UseVisualStyleBackColor = True
        '
        'SaveFileDialog_Form_Main
        '
        Me.SaveFileDialog_Form_Main.DefaultExt = "log"
        Me.SaveFileDialog_Form_Main.Filter = "Log-files (*.log)|*.log|All files (*.*)|*.*"
        Me.SaveFileDialog_Form_Main.OverwritePrompt = False
        Me.SaveFileDialog_Form_Main.Title = "Create log-file (or append to it)"
        '
        'Button_Help
        '
        Me.Button_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Help.Location = New System.Drawing.Point(402, 97)
        Me.Button_Help.Name = "Button_Help"
        Me.Button_Help.Size = New System.Drawing.Size(50, 28)
        Me.Button_Help.TabIndex = 15
        Me.Button_Help.Text = "Info"
        Me.ToolTip_Form_Main.SetToolTip(Me.Button_Help, "About DalleZo")
        Me.Button_Help.UseVisualStyleBackColor = True
        '
        'Label_Errors
        '
        Me.Label_Errors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Errors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Errors.ForeColor = System.Drawing.Color.Red
        Me.Label_Errors.Location = New System.Drawing.Point(68, 297)
        Me.Label_Errors.Name = "Label_Errors"
        Me.Label_Errors.Size = New System.Drawing.Size(510, 33)
        Me.Label_Errors.TabIndex = 20
        Me.Label_Errors.Tag = "always_enabled"
        '
        'Label_TTL
        '
        Me.Label_TTL.AutoSize = True
        Me.Label_TTL.Location = New System.Drawing.Point(267, 41)
        Me.Label_TTL.Name = "Label_TTL"
        Me.Label_TTL.Size = New System.Drawing.Size(30, 13)
        Me.Label_TTL.TabIndex = 7
        Me.Label_TTL.Text = "TTL:"
        '
        'Form_Main
        '
        Me.AcceptButton = Me.Button_StartStop
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 339)
        Me.Controls.Add(Me.Button_Lookup)
        Me.Controls.Add(Me.Button_Traceroute)
        Me.Controls.Add(Me.LinkLabel_SyreTor)
        Me.Controls.Add(Me.NumericUpDown_TTL)
        Me.Controls.Add(Me.Label_TTL)
        Me.Controls.Add(Me.Label_Errors)
        Me.Controls.Add(Me.Button_Help)
        Me.Controls.Add(Me.Label_Result)
        Me.Controls.Add(Me.RichTextBox_Result)
        Me.Controls.Add(Me.Button_File)
        Me.Controls.Add(Me.NumericUpDown_Timeout)
        Me.Controls.Add(Me.NumericUpDown_RepeatEvery)
        Me.Controls.Add(Me.Label_RepeatEvery)
        Me.Controls.Add(Me.Label_File)
        Me.Controls.Add(Me.TextBox_File)
        Me.Controls.Add(Me.CheckBox_Continuously)
        Me.Controls.Add(Me.Button_StartStop)
        Me.Controls.Add(Me.Label_Timeout)
        Me.Controls.Add(Me.Label_HostOrIP)
        Me.Controls.Add(Me.TextBox_HostOrIP)
        Me.Controls.Add(Me.Button_ClearResults)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(598, 373)
        Me.Name = "Form_Main"
        Me.Text = "DalleZo"
        CType(Me.NumericUpDown_RepeatEvery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Timeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_TTL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_HostOrIP As System.Windows.Forms.TextBox
    Friend WithEvents Label_HostOrIP As System.Windows.Forms.Label
    Friend WithEvents Label_Timeout As System.Windows.Forms.Label
    Friend WithEvents Button_StartStop As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Continuously As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_File As System.Windows.Forms.TextBox
    Friend WithEvents Label_File As System.Windows.Forms.Label
    Friend WithEvents Label_RepeatEvery As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_RepeatEvery As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Timeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_File As System.Windows.Forms.Button
    Friend WithEvents RichTextBox_Result As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Result As System.Windows.Forms.Label
    Friend WithEvents Timer_Ping As System.Windows.Forms.Timer
    Friend WithEvents ToolTip_Form_Main As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog_Form_Main As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button_Help As System.Windows.Forms.Button
    Friend WithEvents Label_Errors As System.Windows.Forms.Label
    Friend WithEvents Button_ClearResults As System.Windows.Forms.Button
    Friend WithEvents Label_TTL As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_TTL As System.Windows.Forms.NumericUpDown
    Friend WithEvents LinkLabel_SyreTor As System.Windows.Forms.LinkLabel
    Friend WithEvents Button_Traceroute As System.Windows.Forms.Button
    Friend WithEvents Button_Lookup As System.Windows.Forms.Button

End Class
