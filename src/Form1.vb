' Renames product entries in a STEP file by wrapping each product's first quoted name in a
' user-supplied prefix and suffix. The two text boxes keep the prefix and suffix fields current
' and enable the open button only while one of them holds text. Opening a file runs two passes.
' The first finds the top-level assembly name and the spacing style of assignments. The second
' rewrites matching product lines into a temp file, which is then copied to a place the user picks
' and deleted.
Imports System.IO
Public Class Form1

#Region "Declarations"
    Dim stp_file As String
    Dim prefix As String
    Dim suffix As String
#End Region
    ''' <summary>
    ''' Public and True by default; when True, loading the form pauses and locks its size.
    ''' </summary>
    Public demo As Boolean = True

    Private Sub btn_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_open.Click
        ' open dialog

        If dlg_open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            stp_file = dlg_open.FileName
            ' The temp file sits in the system temp folder under the source's base name with a
            ' .stmp extension.
            Dim tempfile As String = Path.GetTempPath() & Path.GetFileNameWithoutExtension(stp_file) & ".stmp"

            ' open original STEP file
            Dim fssrc As FileStream = Nothing
            Try
                fssrc = New FileStream(stp_file, FileMode.Open, FileAccess.Read)
            Catch ex As Exception When TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is IOException
                MessageBox.Show(stp_file & " kann nicht geöffnet werden." & ControlChars.Lf & "Bitte stellen Sie sicher, daß Sie Leserechte für die STEP- Datei besitzen.", "Datei nicht lesbar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try

            Dim srcstream As New StreamReader(fssrc)

            ' new temp file
            Dim fstemp As New FileStream(tempfile, FileMode.Create)
            Dim tempstream As New StreamWriter(fstemp)

            Dim srcLine As String
            Dim tlName As String = ""
            Dim AssyComponent As String = "=PRODUCT("
            Dim TopLevelComponent As String = "'TOP_LEVEL_ASSEMBLY_PART'"
            ' Only the first line containing " = " decides the pattern; from then on, products are
            ' matched as "= PRODUCT(" instead of "=PRODUCT(".
            Dim strFound As Boolean = False
            Do Until srcstream.EndOfStream = True
                srcLine = srcstream.ReadLine()
                If srcLine.Contains(TopLevelComponent) Then
                    ' If several lines carry the top-level marker, the last one's name is kept.
                    tlName = get_first_string(srcLine)
                    lst_log.Items.Add("TopLevel " & srcLine & ControlChars.Tab & "TLName " & tlName)
                End If
                If Not strFound AndAlso srcLine.Contains(" = ") Then
                    strFound = True
                    AssyComponent = "= PRODUCT("
                End If

            Loop
            If tlName.Length = 0 Then MessageBox.Show("Kein " & TopLevelComponent & " gefunden.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            fssrc.Position = 0
            Do Until srcstream.EndOfStream = True
                srcLine = srcstream.ReadLine()
                If srcLine.Contains(AssyComponent) Then
                    lst_log.Items.Add("Old line " & srcLine)
                    ' Only the product named exactly as the top-level assembly is left unchanged.
                    If tlName.Equals(get_first_string(srcLine)) = False Then
                        Dim i1 As Short = srcLine.IndexOf("'")
                        Dim i2 As Short = srcLine.IndexOf("'", i1 + 1)
                        ' The suffix is inserted first so that i1 stays valid; for
                        ' #5=PRODUCT('A',... with prefix p_ and suffix _x, i1=11 and i2=13, so 'A'
                        ' becomes 'A_x' and then 'p_A_x'.
                        srcLine = srcLine.Insert(i2, suffix).Insert(i1 + 1, prefix)
                        lst_log.Items.Add("New line " & srcLine)
                    End If
                End If
                ' Every line, changed or not, is written out, so the output keeps the source's
                ' line order.
                tempstream.WriteLine(srcLine)

            Loop
            fstemp.Flush()
            srcstream.Close()
            tempstream.Close()
            fssrc.Close()
            fstemp.Close()
            'Now copy to choosen file
            dlg_save.FileName = Path.GetFileNameWithoutExtension(stp_file) & "-ren"
            If dlg_save.ShowDialog() = Windows.Forms.DialogResult.OK Then
                File.Copy(tempfile, dlg_save.FileName, True)
            End If
            ' The temp file is deleted whether or not the user saved a copy.
            File.Delete(tempfile)
        End If


    End Sub

    ''' <summary>
    ''' Returns the text between the first and second apostrophe, so the line must contain at least
    ''' two; line has no declared type, so these calls are late bound.
    ''' </summary>
    Private Function get_first_string(ByVal line) As String
        ' search for first ' and next following
        Dim i1 As Short = line.IndexOf("'")
        Dim i2 As Short = line.IndexOf("'", i1 + 1)
        Return line.Substring(i1 + 1, i2 - i1 - 1)
    End Function

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles both text boxes and recomputes both fields each time, so either edit updates prefix,
    ''' suffix and the open button together.
    ''' </summary>
    Private Sub txt_pre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_suf.TextChanged, txt_pre.TextChanged
        ' actualize prefix suffix
        If txt_pre.TextLength > 0 Then
            prefix = txt_pre.Text
        Else
            prefix = ""

        End If

        If txt_suf.TextLength > 0 Then
            suffix = txt_suf.Text
        Else
            suffix = ""
        End If

        ' allow/disable open button
        If (txt_pre.TextLength > 0 Or txt_suf.TextLength > 0) Then
            btn_open.Enabled = True
        Else
            btn_open.Enabled = False
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In demo mode the form waits three seconds and is fixed at 280 by 110 pixels.
        If demo = True Then
            System.Threading.Thread.Sleep(3000)
            Me.MaximumSize = New Size(280, 110)
            Me.MinimumSize = New Size(280, 110)

        End If
    End Sub

End Class
