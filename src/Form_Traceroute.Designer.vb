<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Traceroute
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Traceroute))
        Me.RichTextBox_Trace_Results = New System.Windows.Forms.RichTextBox
        Me.Button_Close = New System.Windows.Forms.Button
        Me.ToolTip_Form_Traceroute = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'RichTextBox_Trace_Results
        '
        Me.RichTextBox_Trace_Results.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Trace_Results.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Trace_Results.Location = New System.Drawing.Point(13, 13)
        Me.RichTextBox_Trace_Results.Name = "RichTextBox_Trace_Results"
        Me.RichTextBox_Trace_Results.ReadOnly = True
        Me.RichTextBox_Trace_Results.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox_Trace_Results.Size = New System.Drawing.Size(419, 200)
        Me.RichTextBox_Trace_Results.TabIndex = 0
        Me.RichTextBox_Trace_Results.Text = ""
        Me.ToolTip_Form_Traceroute.SetToolTip(Me.RichTextBox_Trace_Results, "Displays the results of the trace.")
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Location = New System.Drawing.Point(357, 219)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 23)
        Me.Button_Close.TabIndex = 1
        Me.Button_Close.Text = "Close"
        Me.ToolTip_Form_Traceroute.SetToolTip(Me.Button_Close, "Close this window.")
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'ToolTip_Form_Traceroute
        '
        Me.ToolTip_Form_Traceroute.AutoPopDelay = 10000
        Me.ToolTip_Form_Traceroute.InitialDelay = 500
        Me.ToolTip_Form_Traceroute.ReshowDelay = 100
        '
        'Form_Traceroute
        '
        Me.AcceptButton = Me.Button_Close
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(444, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.RichTextBox_Trace_Results)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(452, 288)
        Me.Name = "Form_Traceroute"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DalleZo - Traceroute"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextBox_Trace_Results As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents ToolTip_Form_Traceroute As System.Windows.Forms.ToolTip
End Class
