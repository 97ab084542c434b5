''' <summary>
''' The main window's menus, the options that the templates print, the help windows and the editor
''' window.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub ViewAndWindowsMenusAndTheBackgroundPicture()
        ClearRegistry()
        Using main As New mdiMain
            main.Show()
            ' Each click toggles its bar. After these clicks the toolbar, clicked twice, is back,
            ' while the status bar, clicked once, stays hidden.
            main.mnuViewToolbar.PerformClick()
            main.mnuViewStatusBar.PerformClick()
            Assert.False(main.ToolStrip.Visible)
            Assert.False(main.StatusStrip.Visible)
            main.mnuViewToolbar.PerformClick()
            Assert.True(main.ToolStrip.Visible)

            ' Two clicks open two editor children, which the window commands below arrange and
            ' then close.
            main.mnuFileNewEditor.PerformClick()
            main.mnuFileNewEditor.PerformClick()
            ' After switching between the windows, a caption change activates its window once.
            Dim first As Form = main.MdiChildren(0)
            Dim second As Form = main.MdiChildren(1)
            ' The sequence first, second, first leaves the first window active after a real
            ' switch. The caption change that follows then has to raise MdiChildActivate exactly
            ' once.
            first.Activate()
            second.Activate()
            first.Activate()
            Dim activations As Integer = 0
            ' The counter is attached only now, so the activations above are not counted.
            AddHandler main.MdiChildActivate, Sub() activations += 1
            first.Text = "Renamed"
            Assert.Equal(1, activations)

            ' The layout commands only rearrange the children; none of them opens or closes a
            ' window, so the count stays at two.
            main.mnuWindowsCascade.PerformClick()
            main.mnuWindowsVertical.PerformClick()
            main.mnuWindowsHorizontal.PerformClick()
            main.mnuWindowsArrangeIcons.PerformClick()
            Assert.Equal(2, main.MdiChildren.Length)
            main.mnuWindowsCloseAll.PerformClick()
            Assert.Empty(main.MdiChildren)

            ' Draws the whole main window into a bitmap of its own size, so painting the client
            ' area runs without an error. The resource is then checked to exist.
            Using picture As New Bitmap(main.Width, main.Height)
                main.DrawToBitmap(picture, New Rectangle(0, 0, main.Width, main.Height))
            End Using
            Assert.NotNull(Global.FieldFinder.My.Resources.BackgroundImage)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndPrintedInTheTemplateHeaders()
        ClearRegistry()
        ' The options are filled in first and then assigned as a whole, and the next assert reads
        ' the company back from CurrentOptions.
        Dim options As New SettingManager.Options
        options.Username = "Dana Scripter"
        options.Company = "Teapots Ltd"
        SettingManager.CurrentOptions = options

        Assert.Equal("Teapots Ltd", SettingManager.CurrentOptions.Company)
        ' The header takes the name from the current options. The date is expected in MM/dd/yyyy
        ' under the invariant culture, so the check does not depend on the machine's culture.
        Dim header As String = TemplateCollection.Tables.Create("SampleShop")
        Assert.Contains("-- NAME: Dana Scripter", header)
        Assert.Contains("-- DATE: " & Today.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), header)
        Assert.Contains("USE [SampleShop]", TemplateCollection.Procedures.Create("SampleShop"))
    End Sub

    <Fact>
    Public Sub NewFeaturesListsTheUpdatesNewestFirstAndAboutShowsTheState()
        Using frm As New frmNewFeatures
            frm.Show()
            Dim text As String = frm.txtFeatures.Text
            ' Update0016's header must start the text at offset 0, and Update0001's header must
            ' appear later. The list therefore runs from newest to oldest.
            Dim newest As Integer = text.IndexOf("Version " & Global.FieldFinder.My.Resources.rsUpdates.Update0016_Version & " - " & Global.FieldFinder.My.Resources.rsUpdates.Update0016_Date)
            Dim oldest As Integer = text.IndexOf("Version " & Global.FieldFinder.My.Resources.rsUpdates.Update0001_Version & " - " & Global.FieldFinder.My.Resources.rsUpdates.Update0001_Date)
            Assert.Equal(0, newest)
            Assert.True(oldest > newest)
            Assert.Contains("AutoComplete has been added to the Search textbox", text)
        End Using

        ' The state is set before the About window opens, and the window shows the string
        ' unchanged.
        ApplicationSettings.RegistrationState = "Trial version 12 day(s) remained."
        Using frm As New frmAbout
            frm.Show()
            Assert.StartsWith("Version ", frm.LabelVersion.Text)
            Assert.Equal("Trial version 12 day(s) remained.", frm.lblRegisteredTo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditorSortsReversesAndRestoresItsLines()
        Using frm As New frmEditor
            frm.Show()
            ' The lines are split on vbLf. "pear, apple, fig" is the starting order that Default
            ' must bring back after the sorts and the reverse.
            frm.EditorText = "pear" & vbLf & "apple" & vbLf & "fig"
            frm.SortAlphabeticAscToolStripMenuItem.PerformClick()
            Assert.Equal(New String() {"apple", "fig", "pear"}, frm.rtbContent.Lines)
            frm.SortDscToolStripMenuItem.PerformClick()
            Assert.Equal(New String() {"pear", "fig", "apple"}, frm.rtbContent.Lines)
            ' Reverse flips the current descending order, which gives back the ascending order.
            frm.ReverseToolStripMenuItem.PerformClick()
            Assert.Equal(New String() {"apple", "fig", "pear"}, frm.rtbContent.Lines)
            ' Default ignores the current order and restores the text as it was first set.
            frm.DefaultToolStripMenuItem.PerformClick()
            Assert.Equal(New String() {"pear", "apple", "fig"}, frm.rtbContent.Lines)
        End Using
    End Sub

End Class
