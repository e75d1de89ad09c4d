<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestCenter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTestCenter))
        Me.grpAvailableOutput = New System.Windows.Forms.GroupBox
        Me.cmdErneutTesten = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstOutputPlugins = New System.Windows.Forms.ListBox
        Me.lstActions = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdTesten = New System.Windows.Forms.Button
        Me.cmdBeenden = New System.Windows.Forms.Button
        Me.grpAvailableOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAvailableOutput
        '
        Me.grpAvailableOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAvailableOutput.Controls.Add(Me.cmdErneutTesten)
        Me.grpAvailableOutput.Controls.Add(Me.Label3)
        Me.grpAvailableOutput.Controls.Add(Me.lstOutputPlugins)
        Me.grpAvailableOutput.Controls.Add(Me.lstActions)
        Me.grpAvailableOutput.Controls.Add(Me.Label4)
        Me.grpAvailableOutput.Controls.Add(Me.cmdTesten)
        Me.grpAvailableOutput.Location = New System.Drawing.Point(12, 12)
        Me.grpAvailableOutput.Name = "grpAvailableOutput"
        Me.grpAvailableOutput.Size = New System.Drawing.Size(539, 459)
        Me.grpAvailableOutput.TabIndex = 14
        Me.grpAvailableOutput.TabStop = False
        Me.grpAvailableOutput.Text = "Action-Tester"
        '
        'cmdErneutTesten
        '
        Me.cmdErneutTesten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdErneutTesten.Location = New System.Drawing.Point(9, 424)
        Me.cmdErneutTesten.Name = "cmdErneutTesten"
        Me.cmdErneutTesten.Size = New System.Drawing.Size(183, 29)
        Me.cmdErneutTesten.TabIndex = 8
        Me.cmdErneutTesten.Text = "Letzte Aktion erneut testen"
        Me.cmdErneutTesten.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Bitte wählen Sie ein OutputPlugin:"
        '
        'lstOutputPlugins
        '
        Me.lstOutputPlugins.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstOutputPlugins.FormattingEnabled = True
        Me.lstOutputPlugins.Location = New System.Drawing.Point(9, 32)
        Me.lstOutputPlugins.Name = "lstOutputPlugins"
        Me.lstOutputPlugins.Size = New System.Drawing.Size(183, 381)
        Me.lstOutputPlugins.TabIndex = 4
        '
        'lstActions
        '
        Me.lstActions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstActions.FormattingEnabled = True
        Me.lstActions.Location = New System.Drawing.Point(198, 32)
        Me.lstActions.Name = "lstActions"
        Me.lstActions.Size = New System.Drawing.Size(335, 381)
        Me.lstActions.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(192, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bitte doppelklicken Sie auf eine Aktion:"
        '
        'cmdTesten
        '
        Me.cmdTesten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTesten.Location = New System.Drawing.Point(198, 424)
        Me.cmdTesten.Name = "cmdTesten"
        Me.cmdTesten.Size = New System.Drawing.Size(335, 29)
        Me.cmdTesten.TabIndex = 7
        Me.cmdTesten.Text = "Diese Aktion testen"
        Me.cmdTesten.UseVisualStyleBackColor = True
        '
        'cmdBeenden
        '
        Me.cmdBeenden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBeenden.Location = New System.Drawing.Point(18, 477)
        Me.cmdBeenden.Name = "cmdBeenden"
        Me.cmdBeenden.Size = New System.Drawing.Size(533, 27)
        Me.cmdBeenden.TabIndex = 15
        Me.cmdBeenden.Text = "Das TestCenter beenden"
        Me.cmdBeenden.UseVisualStyleBackColor = True
        '
        'frmTestCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 518)
        Me.Controls.Add(Me.cmdBeenden)
        Me.Controls.Add(Me.grpAvailableOutput)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(434, 289)
        Me.Name = "frmTestCenter"
        Me.Text = "TestCenter"
        Me.grpAvailableOutput.ResumeLayout(False)
        Me.grpAvailableOutput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAvailableOutput As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstOutputPlugins As System.Windows.Forms.ListBox
    Friend WithEvents lstActions As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdTesten As System.Windows.Forms.Button
    Friend WithEvents cmdBeenden As System.Windows.Forms.Button
    Friend WithEvents cmdErneutTesten As System.Windows.Forms.Button
End Class
