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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.dlg_open = New System.Windows.Forms.OpenFileDialog
        Me.btn_open = New System.Windows.Forms.Button
        Me.lst_log = New System.Windows.Forms.ListBox
        Me.btn_close = New System.Windows.Forms.Button
        Me.txt_pre = New System.Windows.Forms.TextBox
        Me.txt_suf = New System.Windows.Forms.TextBox
        Me.lbl_pref = New System.Windows.Forms.Label
        Me.lbl_suff = New System.Windows.Forms.Label
        Me.dlg_save = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'dlg_open
        '
        Me.dlg_open.Filter = "STEP Files (*.stp,  *.step, *.STP, *.STEP) | *.stp;  *.step; *.STP; *.STEP | All " & _
            "Files | *.*"
        Me.dlg_open.Title = "STEP File öffnen"
        '
        'btn_open
        '
        Me.btn_open.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_open.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_open.Enabled = False
        Me.btn_open.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_open.Location = New System.Drawing.Point(12, 433)
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(100, 25)
        Me.btn_open.TabIndex = 0
        Me.btn_open.Text = "STEP File ändern"
        Me.btn_open.UseVisualStyleBackColor = False
        '
        'lst_log
        '
        Me.lst_log.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_log.BackColor = System.Drawing.SystemColors.Window
        Me.lst_log.FormattingEnabled = True
        Me.lst_log.Location = New System.Drawing.Point(12, 49)
        Me.lst_log.Name = "lst_log"
        Me.lst_log.Size = New System.Drawing.Size(567, 303)
        Me.lst_log.TabIndex = 1
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_close.Location = New System.Drawing.Point(479, 433)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(100, 25)
        Me.btn_close.TabIndex = 2
        Me.btn_close.Text = "Beenden"
        Me.btn_close.UseVisualStyleBackColor = False
        '
        'txt_pre
        '
        Me.txt_pre.Location = New System.Drawing.Point(12, 23)
        Me.txt_pre.Name = "txt_pre"
        Me.txt_pre.Size = New System.Drawing.Size(100, 20)
        Me.txt_pre.TabIndex = 3
        '
        'txt_suf
        '
        Me.txt_suf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_suf.Location = New System.Drawing.Point(479, 23)
        Me.txt_suf.Name = "txt_suf"
        Me.txt_suf.Size = New System.Drawing.Size(100, 20)
        Me.txt_suf.TabIndex = 4
        '
        'lbl_pref
        '
        Me.lbl_pref.AutoSize = True
        Me.lbl_pref.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pref.Location = New System.Drawing.Point(33, 7)
        Me.lbl_pref.Name = "lbl_pref"
        Me.lbl_pref.Size = New System.Drawing.Size(59, 15)
        Me.lbl_pref.TabIndex = 5
        Me.lbl_pref.Text = "Vorsilbe"
        '
        'lbl_suff
        '
        Me.lbl_suff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_suff.AutoSize = True
        Me.lbl_suff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_suff.Location = New System.Drawing.Point(494, 7)
        Me.lbl_suff.Name = "lbl_suff"
        Me.lbl_suff.Size = New System.Drawing.Size(71, 15)
        Me.lbl_suff.TabIndex = 6
        Me.lbl_suff.Text = "Nachsilbe"
        '
        'dlg_save
        '
        Me.dlg_save.DefaultExt = "stp"
        Me.dlg_save.Filter = "STEP Files|*.stp"
        Me.dlg_save.Title = "STEP File speichern"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.titelbild
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(591, 466)
        Me.Controls.Add(Me.lbl_suff)
        Me.Controls.Add(Me.lbl_pref)
        Me.Controls.Add(Me.txt_suf)
        Me.Controls.Add(Me.txt_pre)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.lst_log)
        Me.Controls.Add(Me.btn_open)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "  STEP Komponentennamen ändern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlg_open As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_open As System.Windows.Forms.Button
    Friend WithEvents lst_log As System.Windows.Forms.ListBox
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents txt_pre As System.Windows.Forms.TextBox
    Friend WithEvents txt_suf As System.Windows.Forms.TextBox
    Friend WithEvents lbl_pref As System.Windows.Forms.Label
    Friend WithEvents lbl_suff As System.Windows.Forms.Label
    Friend WithEvents dlg_save As System.Windows.Forms.SaveFileDialog

End Class
