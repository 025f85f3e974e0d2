<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Programminfo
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
        Me.Label_version = New System.Windows.Forms.Label()
        Me.Label_dr_johnson_english = New System.Windows.Forms.Label()
        Me.Label_programierer = New System.Windows.Forms.Label()
        Me.Label_programmname = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_version
        '
        Me.Label_version.AutoSize = True
        Me.Label_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_version.Location = New System.Drawing.Point(366, 62)
        Me.Label_version.Name = "Label_version"
        Me.Label_version.Size = New System.Drawing.Size(55, 16)
        Me.Label_version.TabIndex = 10
        Me.Label_version.Text = "v.0.8.0.0"
        '
        'Label_dr_johnson_english
        '
        Me.Label_dr_johnson_english.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_dr_johnson_english.AutoSize = True
        Me.Label_dr_johnson_english.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_dr_johnson_english.Location = New System.Drawing.Point(85, 186)
        Me.Label_dr_johnson_english.Name = "Label_dr_johnson_english"
        Me.Label_dr_johnson_english.Size = New System.Drawing.Size(610, 16)
        Me.Label_dr_johnson_english.TabIndex = 9
        Me.Label_dr_johnson_english.Text = "-- Dr. Johnson -- „He who makes a beast of himself gets rid of the pain of being" & _
    " a man"" -- Dr. Johnson -- "
        '
        'Label_programierer
        '
        Me.Label_programierer.AutoSize = True
        Me.Label_programierer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_programierer.Location = New System.Drawing.Point(254, 94)
        Me.Label_programierer.Name = "Label_programierer"
        Me.Label_programierer.Size = New System.Drawing.Size(273, 16)
        Me.Label_programierer.TabIndex = 8
        Me.Label_programierer.Text = "2015  - 2017 by Sysatia - Wer machts :-)"
        '
        'Label_programmname
        '
        Me.Label_programmname.AutoSize = True
        Me.Label_programmname.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_programmname.Location = New System.Drawing.Point(239, 26)
        Me.Label_programmname.Name = "Label_programmname"
        Me.Label_programmname.Size = New System.Drawing.Size(303, 25)
        Me.Label_programmname.TabIndex = 7
        Me.Label_programmname.Text = "XCOM IMAGE EXTRACTOR"
        '
        'Programminfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(780, 228)
        Me.Controls.Add(Me.Label_version)
        Me.Controls.Add(Me.Label_dr_johnson_english)
        Me.Controls.Add(Me.Label_programierer)
        Me.Controls.Add(Me.Label_programmname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Programminfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_version As System.Windows.Forms.Label
    Friend WithEvents Label_dr_johnson_english As System.Windows.Forms.Label
    Friend WithEvents Label_programierer As System.Windows.Forms.Label
    Friend WithEvents Label_programmname As System.Windows.Forms.Label
End Class
