<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class start_info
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
        Me.lbl_titel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl_titel
        '
        Me.lbl_titel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_titel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_titel.Location = New System.Drawing.Point(0, 0)
        Me.lbl_titel.Name = "lbl_titel"
        Me.lbl_titel.Size = New System.Drawing.Size(340, 110)
        Me.lbl_titel.TabIndex = 0
        Me.lbl_titel.Text = "STEP Komponentennamen ändern"
        Me.lbl_titel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'start_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(340, 110)
        Me.Controls.Add(Me.lbl_titel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "start_info"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "start_info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_titel As System.Windows.Forms.Label

End Class
