<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class showagain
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox_info_show_again = New System.Windows.Forms.CheckBox()
        Me.Button_yes = New System.Windows.Forms.Button()
        Me.Button_no = New System.Windows.Forms.Button()
        Me.Button_copy_link = New System.Windows.Forms.Button()
        Me.Button_open_link = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(629, 315)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Text"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox_info_show_again
        '
        Me.CheckBox_info_show_again.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_info_show_again.AutoSize = True
        Me.CheckBox_info_show_again.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_info_show_again.Location = New System.Drawing.Point(538, 357)
        Me.CheckBox_info_show_again.Name = "CheckBox_info_show_again"
        Me.CheckBox_info_show_again.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox_info_show_again.TabIndex = 5
        Me.CheckBox_info_show_again.Text = "Don't show again"
        Me.CheckBox_info_show_again.UseVisualStyleBackColor = True
        '
        'Button_yes
        '
        Me.Button_yes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_yes.Location = New System.Drawing.Point(376, 341)
        Me.Button_yes.Name = "Button_yes"
        Me.Button_yes.Size = New System.Drawing.Size(75, 33)
        Me.Button_yes.TabIndex = 6
        Me.Button_yes.Text = "YES"
        Me.Button_yes.UseVisualStyleBackColor = True
        '
        'Button_no
        '
        Me.Button_no.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_no.Location = New System.Drawing.Point(457, 341)
        Me.Button_no.Name = "Button_no"
        Me.Button_no.Size = New System.Drawing.Size(75, 33)
        Me.Button_no.TabIndex = 7
        Me.Button_no.Text = "NO"
        Me.Button_no.UseVisualStyleBackColor = True
        '
        'Button_copy_link
        '
        Me.Button_copy_link.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_copy_link.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_copy_link.Location = New System.Drawing.Point(10, 341)
        Me.Button_copy_link.Name = "Button_copy_link"
        Me.Button_copy_link.Size = New System.Drawing.Size(172, 33)
        Me.Button_copy_link.TabIndex = 8
        Me.Button_copy_link.Text = "COPY LINK TO CLIPBOARD"
        Me.Button_copy_link.UseVisualStyleBackColor = False
        '
        'Button_open_link
        '
        Me.Button_open_link.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_open_link.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_open_link.Location = New System.Drawing.Point(188, 341)
        Me.Button_open_link.Name = "Button_open_link"
        Me.Button_open_link.Size = New System.Drawing.Size(172, 33)
        Me.Button_open_link.TabIndex = 9
        Me.Button_open_link.Text = "OPEN LINK"
        Me.Button_open_link.UseVisualStyleBackColor = False
        '
        'showagain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(648, 376)
        Me.Controls.Add(Me.Button_open_link)
        Me.Controls.Add(Me.Button_copy_link)
        Me.Controls.Add(Me.Button_no)
        Me.Controls.Add(Me.Button_yes)
        Me.Controls.Add(Me.CheckBox_info_show_again)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "showagain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Question"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_info_show_again As System.Windows.Forms.CheckBox
    Friend WithEvents Button_yes As System.Windows.Forms.Button
    Friend WithEvents Button_no As System.Windows.Forms.Button
    Friend WithEvents Button_copy_link As System.Windows.Forms.Button
    Friend WithEvents Button_open_link As System.Windows.Forms.Button
End Class
