''' <summary>
''' The jobs of the program as a user meets them. The tests of one class run one after another, so
''' the forms all live on one UI thread at a time, as Mono's Windows Forms wants.
''' </summary>
Public Class JobTests

    Shared Sub New()
        ' A fresh folder for the trial record and the user settings: every run starts on day 1 of
        ' the trial, with default settings.
        Dim userFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "bgchanger2-tests-" & Guid.NewGuid().ToString("N"))
        ' Mono finds the user's application data and config folders through these variables, so
        ' TrialRecord and the saved settings both end up under userFolder.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(userFolder, "config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(userFolder, "data"))
    End Sub

    ''' <summary>
    ''' Runs action and hands the first modal window that it opens to answer, from a timer on the
    ''' same thread, so that nothing hangs. Returns whether one opened.
    ''' </summary>
    Private Shared Function OnModal(ByVal answer As Action(Of Form), ByVal action As Action) As Boolean
        ' Captured by the tick handler; since the timer ticks on this same thread, it can only
        ' fire while action pumps messages, as a modal ShowDialog or message box loop does.
        Dim opened As Boolean = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Only a form with Modal set counts, so a main form opened with
                                   ' Show is skipped while its trial message box is found.
                                   Dim modal As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If modal IsNot Nothing Then
                                       ' Stopped before answer runs, so a tick during answer's own
                                       ' message pumping cannot hand the same window over a second
                                       ' time.
                                       timer.Stop()
                                       opened = True
                                       answer(modal)
                                   End If
                               End Sub
        timer.Start()
        Try
            ' If action opens no modal window and returns without pumping messages, no tick runs
            ' and opened stays False, which is what the missing-library test relies on.
            action()
        Finally
            ' Disposed even when action throws, so a leftover timer cannot answer a dialog in a
            ' later test.
            timer.Dispose()
        End Try
        Return opened
    End Function

    ''' <summary>Mono's message box keeps its text in a private field.</summary>
    Private Shared Function MessageOf(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    Private Shared Sub Press(ByVal box As Form, ByVal button As String)
        ' First throws when no button has exactly this text, so the test fails instead of waiting
        ' on an unanswered box.
        box.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub

    ''' <summary>
    ''' Application.Exit leaves a quit message queued, which in the program ends its message loop;
    ''' here it is taken out so that the next test's dialogs run.
    ''' </summary>
    Private Shared Sub DrainQuit()
        ' Processing the queued messages consumes the quit message; without this, the next test's
        ' modal loop would end at once.
        Application.DoEvents()
    End Sub

    Private Shared Function TrialRecord() As String
        ' This is the path EvaluationMonitor builds for the product id "BG Changer", so writing a
        ' date here sets the first day of use the program reads.
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvaluationMonitor", "BG Changer.txt")
    End Function

    <Fact>
    Public Sub StartOnAFreshTrialShowsTheDayAndKeepsTheMainFormOpen()
        ' A default form instance is created on first access and replaced by a new one after it
        ' has been disposed, so each test gets a fresh form.
        Dim main As bgchanger2.BGChangerForm = bgchanger2.My.MyProject.Forms.BGChangerForm
        Dim message As String = Nothing
        Assert.True(OnModal(Sub(box)
                                message = MessageOf(box)
                                Press(box, "OK")
                            End Sub, AddressOf main.Show))
        ' Day 1 follows from the empty folder: EvaluationMonitor writes today's date, and
        ' DaysInUse is 0 days of difference plus 1.
        Assert.Equal("You are on day 1 of your 15 day evaluation.", message)
        Assert.True(main.Visible)
        Assert.Equal("BG Changer", main.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub StartWithoutTheLicensingLibraryEndsWithoutAMessage()
        Dim library As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(bgchanger2.BGChangerForm).Assembly.Location), "Infralution.Licensing.dll")
        IO.File.Move(library, library & ".away")
        Try
            Dim main As bgchanger2.BGChangerForm = bgchanger2.My.MyProject.Forms.BGChangerForm
            ' False because no box opens; the answer only closes one in case a box does appear.
            Assert.False(OnModal(Sub(box) box.Close(), AddressOf main.Show))
            Assert.False(main.Visible)
        Finally
            IO.File.Move(library & ".away", library)
            DrainQuit()
        End Try
    End Sub

    <Fact>
    Public Sub StartOnAnExpiredTrialAsksToPurchaseAndNoEndsTheProgram()
        Dim main As bgchanger2.BGChangerForm = bgchanger2.My.MyProject.Forms.BGChangerForm
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(TrialRecord()))
        ' Twenty days back gives DaysInUse = 20 + 1 = 21, past the 15 days in the message, so the
        ' expired path runs.
        IO.File.WriteAllText(TrialRecord(), Date.Today.AddDays(-20).ToString("yyyy-MM-dd"))
        Try
            Dim message As String = Nothing
            Assert.True(OnModal(Sub(box)
                                    message = MessageOf(box)
                                    Press(box, "No")
                                End Sub, AddressOf main.Show))
            Assert.Equal("Your evaluation has expired. Would you like to purchase a License Key?", message)
            Assert.False(main.Visible)
        Finally
            ' Removing the record lets a later run write today's date and start again on day 1.
            IO.File.Delete(TrialRecord())
            DrainQuit()
        End Try
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheVersionAndTheTrialDay()
        Dim about As bgchanger2.BGChangerAboutBox = bgchanger2.My.MyProject.Forms.BGChangerAboutBox
        ' Show instead of ShowDialog, so the labels can be read without a modal loop.
        about.Show()
        Try
            Assert.Equal("About BG Changer", about.Text)
            Assert.Equal("BG Changer", about.LabelProductName.Text)
            Assert.Equal("Version 1.00 Build 3426 Revision 0", about.LabelVersion.Text)
            ' The trial day appears in the label named for the company.
            Assert.Equal("Day 1 of 15", about.LabelCompanyName.Text)
        Finally
            about.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OptionsDialogRaisesAStoredIntervalOfZeroToFiveAndShowsTheSettings()
        Dim settings As bgchanger2.My.MySettings = bgchanger2.My.MySettings.Default
        ' Zero is below the lowest value the dialog accepts; the assertions expect it shown as 5
        ' and stored as 5.
        settings.BGTime = 0
        settings.BGDirectory = "/pictures"
        settings.BGRandomize = True
        settings.BGStart = True
        settings.BGMinimize = True
        settings.BGTips = False
        Dim dialog As bgchanger2.BGOptionsDialog = bgchanger2.My.MyProject.Forms.BGOptionsDialog
        dialog.Show()
        Try
            ' NumericUpDown.Value is a Decimal, hence 5D.
            Assert.Equal(5D, dialog.TimeUpDown.Value)
            Assert.Equal("/pictures", dialog.FolderTextBox.Text)
            Assert.True(dialog.RandomizePictureCheckBox.Checked)
            Assert.True(dialog.StartWithWindowsCheckBox.Checked)
            Assert.True(dialog.MinimizeOnStartCheckBox.Checked)
            Assert.False(dialog.BGToolTipCheckBox.Checked)
        Finally
            dialog.Close()
        End Try
        ' Reload drops the unsaved values set above and rereads the stored ones, so a 5 here shows
        ' the dialog itself saved the raised interval.
        settings.Reload()
        Assert.Equal(5, settings.BGTime)
    End Sub

    <Fact>
    Public Sub OptionsOkStoresTheDialogValuesAndCancelLeavesThem()
        Dim settings As bgchanger2.My.MySettings = bgchanger2.My.MySettings.Default
        settings.BGRandomize = False
        settings.BGStart = False
        settings.BGMinimize = False
        settings.BGTips = True
        ' Each flag is saved as the opposite of what OK will store, so every assertion below shows
        ' a change.
        settings.Save()
        Dim main As bgchanger2.BGChangerForm = bgchanger2.My.MyProject.Forms.BGChangerForm
        Assert.True(OnModal(Sub(box)
                    Dim options As bgchanger2.BGOptionsDialog = DirectCast(box, bgchanger2.BGOptionsDialog)
                    options.TimeUpDown.Value = 30
                    options.FolderTextBox.Text = "/chosen"
                    options.RandomizePictureCheckBox.Checked = True
                    options.StartWithWindowsCheckBox.Checked = True
                    options.MinimizeOnStartCheckBox.Checked = True
                    options.BGToolTipCheckBox.Checked = False
                    options.OK_Button.PerformClick()
                End Sub, AddressOf main.OptionsToolStripMenuItem.PerformClick))
        ' Rereading from storage shows that the handler called Save and did more than set the
        ' values in memory.
        settings.Reload()
        Assert.Equal(30, settings.BGTime)
        Assert.Equal("/chosen", settings.BGDirectory)
        Assert.True(settings.BGRandomize)
        Assert.True(settings.BGStart)
        Assert.True(settings.BGMinimize)
        Assert.False(settings.BGTips)

        Assert.True(OnModal(Sub(box)
                    Dim options As bgchanger2.BGOptionsDialog = DirectCast(box, bgchanger2.BGOptionsDialog)
                    options.TimeUpDown.Value = 45
                    options.FolderTextBox.Text = "/other"
                    ' With Cancel, the handler's DialogResult check fails and none of the new
                    ' values are copied.
                    options.Cancel_Button.PerformClick()
                End Sub, AddressOf main.OptionsToolStripMenuItem.PerformClick))
        Assert.Equal(30, settings.BGTime)
        Assert.Equal("/chosen", settings.BGDirectory)
        ' Dispose instead of Close, since the main form was never shown.
        main.Dispose()
    End Sub
End Class
