''' <summary>
''' Drives the real program: its entry point shows start_info, then Form1; each test acts on Form1
''' once it is shown and ends with "Beenden". Dialogs are answered by a timer that ticks inside
''' their modal loop.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test writes its STEP files into its own
    ''' fresh folder under the system temp path.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "rsa-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' A file name without a folder, as the save dialog proposes it, lands here.
        Directory.SetCurrentDirectory(dir)
    End Sub

    ' Runs the program's entry point on its own thread; job acts on the shown Form1, then it is closed.
    ' Returns whether the start screen was seen.
    Private Shared Function RunProgram(job As Action(Of rename_step_assy.Form1)) As Boolean
        ' Both locals are captured by the lambdas; failure is set on the program thread and read
        ' here only after Join, once that thread has ended.
        Dim failure As Exception = Nothing
        Dim splashSeen As Boolean = False
        Dim t As New Thread(
            Sub()
                ' Created on the program thread before the entry point runs, so it ticks only once
                ' that thread pumps messages, every 100 ms.
                Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        Dim main = Application.OpenForms.OfType(Of rename_step_assy.Form1).FirstOrDefault()
                        ' Until Form1 exists and is visible, each tick returns and polling
                        ' continues.
                        If main Is Nothing OrElse Not main.Visible Then Return
                        ' Stopped before job runs, because job may open modal dialogs whose loops
                        ' keep dispatching ticks and would otherwise re-enter this handler.
                        timer.Stop()
                        Try
                            job(main)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        ' Clicking btn_close is itself under test: if the form survives, the
                        ' failure is recorded and the form is closed anyway so the entry point
                        ' returns and Join does not wait out its timeout.
                        CType(main.Controls("btn_close"), Button).PerformClick()
                        If Not main.IsDisposed Then
                            failure = New Exception("Beenden did not close the main form")
                            main.Close()
                        End If
                    End Sub
                timer.Start()
                ' Runs the program's Main with an empty argument list; the call returns when its
                ' message loops end, which ends the thread.
                GetType(rename_step_assy.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
            End Sub)
        t.IsBackground = True
        ' WinForms and its file dialogs need a single-threaded apartment; as a background thread,
        ' a hung program cannot keep the test process alive.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ' The start screen is gone before the main form's message loop ticks, so it is looked for from here.
        Do
            If Application.OpenForms.OfType(Of rename_step_assy.start_info).Any() Then splashSeen = True
        Loop Until t.Join(50) OrElse splashSeen
        Assert.True(t.Join(60000), "the program did not end")
        ' Wrapping keeps the program-side exception as the inner exception.
        If failure IsNot Nothing Then Throw New Exception("failed in the program", failure)
        Return splashSeen
    End Function

    ' Writes the STEP lines to a file and renames it with Form1: returns the saved file's lines
    ' (Nothing when the save dialog is cancelled), whether the notice "Hinweis" showed, and the log.
    Private Function Rename(stepLines As String(), pre As String, suf As String, save As Boolean) _
            As (saved As String(), notice As Boolean, log As String())
        ' A fresh name per call keeps source and result files of separate runs apart; the result
        ' takes the "-ren" suffix that the cancel test searches for.
        Dim name As String = "assy" & Guid.NewGuid().ToString("N")
        Dim src As String = Path.Combine(dir, name & ".stp")
        Dim dst As String = Path.Combine(dir, name & "-ren.stp")
        File.WriteAllLines(src, stepLines)
        Dim sawNotice As Boolean = False
        Dim proposed As String = Nothing
        Dim logged As String() = Nothing
        RunProgram(
            Sub(main)
                main.Controls("txt_pre").Text = pre
                main.Controls("txt_suf").Text = suf
                ' The open and save dialogs are modal, so this timer, started before btn_open is
                ' clicked, ticks inside their loops and answers them by title.
                Dim dialogs As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler dialogs.Tick,
                    Sub()
                        ' ToList takes a snapshot because closing a form changes OpenForms during
                        ' the loop.
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            Select Case f.Text
                                Case "STEP File öffnen"
                                    ' The focused control of the file dialog takes the path, then
                                    ' its accept button confirms it.
                                    f.ActiveControl.Text = src
                                    CType(f.AcceptButton, Button).PerformClick()
                                Case "Hinweis"
                                    sawNotice = True
                                    f.Close()
                                Case "STEP File speichern"
                                    ' Stopping here means dialogs that appear after the save
                                    ' dialog are not answered or recorded.
                                    dialogs.Stop()
                                    ' The proposed name is read before it is overwritten; it is
                                    ' checked at the end of this method.
                                    proposed = f.ActiveControl.Text
                                    If save Then
                                        f.ActiveControl.Text = dst
                                        CType(f.AcceptButton, Button).PerformClick()
                                    Else
                                        CType(f.CancelButton, Button).PerformClick()
                                    End If
                            End Select
                        Next
                    End Sub
                dialogs.Start()
                ' PerformClick returns only after the whole open, rename and save sequence, since
                ' every dialog in it is modal.
                CType(main.Controls("btn_open"), Button).PerformClick()
                dialogs.Stop()
                ' The log is read while the form still exists, before RunProgram clicks Beenden.
                logged = CType(main.Controls("lst_log"), ListBox).Items.Cast(Of String).ToArray()
            End Sub)
        ' For name "assyX" the dialog must propose "assyX-ren", without folder or extension.
        Assert.Equal(name & "-ren", proposed)
        ' No "<name>.stmp" may remain in the system temp folder, whether the save was accepted or
        ' cancelled.
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), name & ".stmp")), "temp file left")
        ' A cancelled save leaves no result file, so saved is Nothing.
        Return (If(File.Exists(dst), File.ReadAllLines(dst), Nothing), sawNotice, logged)
    End Function

    <Fact>
    Public Sub StartShowsSplashThenMainFormAndBeendenEndsTheRun()
        Dim title As String = Nothing
        Assert.True(RunProgram(Sub(main) title = main.Text), "start_info not shown")
        Assert.Equal("STEP Komponentennamen ändern", title.Trim())
    End Sub

    <Fact>
    Public Sub OpenButtonEnabledOnlyWhilePrefixOrSuffixHoldsText()
        RunProgram(
            Sub(main)
                Dim btnOpen As Control = main.Controls("btn_open")
                ' With both boxes empty at start the button is disabled; either box alone with
                ' text enables it.
                Assert.False(btnOpen.Enabled)
                main.Controls("txt_pre").Text = "p_"
                Assert.True(btnOpen.Enabled)
                main.Controls("txt_pre").Text = ""
                Assert.False(btnOpen.Enabled)
                main.Controls("txt_suf").Text = "_s"
                Assert.True(btnOpen.Enabled)
                main.Controls("txt_suf").Text = ""
                Assert.False(btnOpen.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub RenamesComponentsButNotTopLevel()
        ' 'Ass' checks that a name which is a prefix of the top-level name 'Assy' is still
        ' renamed; only the first PRODUCT field changes, and the PRODUCT_DEFINITION_FORMATION line
        ' is left alone.
        Dim r = Rename({"ISO-10303-21;", "DATA;",
                        "#1=PRODUCT('Assy','Assy','TOP_LEVEL_ASSEMBLY_PART',(#9));",
                        "#2=PRODUCT('Bolt','Bolt','',(#9));",
                        "#3=PRODUCT('Nut','Nut','',(#9));",
                        "#5=PRODUCT('Ass','Ass','',(#9));",
                        "#4=PRODUCT_DEFINITION_FORMATION('','',#2);", "ENDSEC;"}, "p_", "_s", True)
        Assert.Equal({"ISO-10303-21;", "DATA;",
                      "#1=PRODUCT('Assy','Assy','TOP_LEVEL_ASSEMBLY_PART',(#9));",
                      "#2=PRODUCT('p_Bolt_s','Bolt','',(#9));",
                      "#3=PRODUCT('p_Nut_s','Nut','',(#9));",
                      "#5=PRODUCT('p_Ass_s','Ass','',(#9));",
                      "#4=PRODUCT_DEFINITION_FORMATION('','',#2);", "ENDSEC;"}, r.saved)
        Assert.False(r.notice)
        ' The log names the top-level product in a line that starts with "TopLevel " and ends with
        ' "TLName Assy".
        Assert.Contains(r.log, Function(l) l.StartsWith("TopLevel ") AndAlso l.EndsWith("TLName Assy"))
        Assert.Contains("Old line #2=PRODUCT('Bolt','Bolt','',(#9));", r.log)
        Assert.Contains("New line #2=PRODUCT('p_Bolt_s','Bolt','',(#9));", r.log)
    End Sub

    <Fact>
    Public Sub WithoutTopLevelMarkerShowsNoticeAndRenamesEveryNamedProduct()
        ' With no top-level marker the notice shows, the named product gets the prefix, and the
        ' product with an empty name stays as it is.
        Dim r = Rename({"#1=PRODUCT('Assy','Assy','',(#9));", "#2=PRODUCT('','','',(#9));"},
                       "p_", "", True)
        Assert.True(r.notice)
        Assert.Equal({"#1=PRODUCT('p_Assy','Assy','',(#9));", "#2=PRODUCT('','','',(#9));"}, r.saved)
    End Sub

    <Fact>
    Public Sub SpacedFormIsMatched()
        ' Spaces around "=" still match; with an empty prefix only the suffix is added.
        Dim r = Rename({"#1 = PRODUCT('Assy','Assy','TOP_LEVEL_ASSEMBLY_PART',(#9));",
                        "#2 = PRODUCT('Bolt','Bolt','',(#9));"}, "", "_s", True)
        Assert.Equal({"#1 = PRODUCT('Assy','Assy','TOP_LEVEL_ASSEMBLY_PART',(#9));",
                      "#2 = PRODUCT('Bolt_s','Bolt','',(#9));"}, r.saved)
    End Sub

    <Fact>
    Public Sub CancelledSaveWritesNothingAndDeletesTempFile()
        Rename({"#1=PRODUCT('Assy','Assy','TOP_LEVEL_ASSEMBLY_PART',(#9));",
                "#2=PRODUCT('Bolt','Bolt','',(#9));"}, "p_", "_s", False)
        ' After a cancel, no file containing "-ren" exists in the test folder.
        Assert.Empty(Directory.GetFiles(dir, "*-ren*"))
    End Sub

End Class
