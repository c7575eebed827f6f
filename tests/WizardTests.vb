Imports System.IO
Imports Crownwood.DotNetMagic.Controls

' The jobs of the wizard, each through frmMain on the sample data of DRARIFEN.mdb.
Public Class WizardTests

    ''' <summary>
    ''' Opens the form on the shipped sample data and checks the welcome page and every list and
    ''' combo that the first load fills, with no message box shown along the way.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheWelcomePageAndFillsTheListsAndCombos()
        ' With no folder given, the current directory becomes the test binaries' folder, where
        ' DRARIFEN.mdb sits, as ChangedDatabase shows by copying it from there.
        Dim frmForm As frmMain = OpenMain()
        ' WatchMessages has just cleared Messages, so any text here came from a message box shown
        ' while the form loaded.
        Assert.Empty(Messages)
        Assert.True(frmForm.pgeWelcome.Selected)
        Assert.Equal("Low-Cost Improvement Analysis", frmForm.objWizard.Title)
        Assert.NotEmpty(frmForm.pgeWelcome.SubTitle)
        Assert.NotEmpty(frmForm.txtWelcome.Text)
        Assert.NotNull(frmForm.PictureBox1.Image)
        Assert.NotNull(frmForm.PictureBox2.Image)
        Assert.Equal({"Deepwater Ports and Inland Waterways", "Highway", "Pipeline", "Rail"}, Texts(frmForm.lvwModes))
        ' The cascade from the first mode reaches the projects.
        Assert.Equal({"Deepwater Ports", "Inland Waterways"}, Texts(frmForm.lvwSubModes))
        ' Only the first improvement is selected, so the cascade picks one item and leaves the
        ' others unselected.
        Assert.Equal({"Additional mooring dolphins"}, SelectedTexts(frmForm.lvwImprovements))
        Assert.Equal({"Mooring Dolphin Extension"}, Texts(frmForm.lvwImplementedProjects))
        ' Thirteen projects, two of them sharing a name.
        Assert.Equal(12, frmForm.cboProjects.Items.Count)
        Assert.Equal("Adaptive Signals on Route 9", frmForm.cboProjects.Text)
        Assert.Equal(10, frmForm.cboConstraints.Items.Count)
        Assert.Equal(13, frmForm.cboImprovements.Items.Count)
        ' The query kind starts on constraints before the user touches any combo.
        Assert.True(frmForm.optConstraints.Checked)
        frmForm.Close()
    End Sub

    ''' <summary>
    ''' Picking an item in a query combo also checks the option button of that query kind, and
    ''' leaving query mode disables the whole panel again.
    ''' </summary>
    <Fact>
    Public Sub MethodPageEnablesTheQueryPanelInQueryModeOnly()
        Dim frmForm As frmMain = OpenMain()
        Click(frmForm, "btnNext")
        Assert.True(frmForm.pgeMethod.Selected)
        ' The method page opens in wizard mode, so the query panel starts disabled.
        Assert.False(frmForm.pnlQuery.Enabled)
        frmForm.optQuery.Checked = True
        Assert.True(frmForm.pnlQuery.Enabled)
        ' Index 1 rather than 0 makes sure the selection really changes and raises the combo's
        ' change event.
        frmForm.cboImprovements.SelectedIndex = 1
        Assert.True(frmForm.optImprovements.Checked)
        frmForm.cboProjects.SelectedIndex = 1
        Assert.True(frmForm.optProjects.Checked)
        frmForm.optWizard.Checked = True
        Assert.False(frmForm.pnlQuery.Enabled)
        frmForm.Close()
    End Sub

    <Fact>
    Public Sub ChoosingAModeRefillsTheListsAndTitlesTheImprovementsPage()
        Dim frmForm As frmMain = OpenMain()
        ' Choose first shows the modes page, so the cascade runs as it does when a user gets
        ' there.
        Choose(frmForm.lvwModes, "Rail")
        Assert.Equal({"Class I Railroads", "Short Line Railroads"}, Texts(frmForm.lvwSubModes))
        Assert.Equal({"Rail Yard"}, Texts(frmForm.lvwConstraintLocations))
        Assert.Equal({"Yard congestion"}, Texts(frmForm.lvwConstraints))
        Assert.Equal({"Yard operating plan"}, Texts(frmForm.lvwImprovements))
        Assert.Equal({"Yard Operating Plan Revision"}, Texts(frmForm.lvwImplementedProjects))
        ' Rail has its own page title and subtitle, while Pipeline gets the plain defaults, so
        ' this text depends on the mode.
        Assert.Equal("Improvements Selection (Rail)", frmForm.pgeImprovements.Title)
        Assert.StartsWith("• Class I railroad", frmForm.pgeImprovements.SubTitle)
        ' The sub-mode list shows Pipeline's entries only, so the newest mode choice decides the
        ' cascade.
        Choose(frmForm.lvwModes, "Pipeline")
        Assert.Equal({"Liquid Pipelines"}, Texts(frmForm.lvwSubModes))
        Assert.Equal("Improvements Selection", frmForm.pgeImprovements.Title)
        Assert.Equal("Select improvement actions", frmForm.pgeImprovements.SubTitle)
        Assert.Empty(Messages)
        ' Closing fires FormClosed, which disposes the watch timer before the next OpenMain starts
        ' another.
        frmForm.Close()
        ' A mode without sub-modes empties every list below it, and the next mode fills them again.
        frmForm = OpenMain(ChangedDatabase("INSERT INTO Modes VALUES (5, 'Air Cargo', 'Freight carried by air')"))
        Choose(frmForm.lvwModes, "Air Cargo")
        Assert.Empty(Texts(frmForm.lvwSubModes))
        Assert.Empty(Texts(frmForm.lvwConstraintTypes))
        Assert.Empty(Texts(frmForm.lvwImprovementTypes))
        Assert.Empty(Texts(frmForm.lvwImplementedProjects))
        Choose(frmForm.lvwModes, "Rail")
        Assert.Equal({"Yard Operating Plan Revision"}, Texts(frmForm.lvwImplementedProjects))
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    ''' <summary>
    ''' Choosing a constraint location widens the type list, and choosing a type then replaces the
    ''' list of constraint names.
    ''' </summary>
    <Fact>
    Public Sub ConstraintLocationNarrowsTypesAndNamesAndTypeNarrowsNames()
        Dim frmForm As frmMain = OpenMain()
        Assert.Equal({"Capacity"}, Texts(frmForm.lvwConstraintTypes))
        ' Terminal Gate adds Operational beside the Capacity type that the first location already
        ' had.
        Choose(frmForm.lvwConstraintLocations, "Terminal Gate")
        Assert.Equal({"Capacity", "Operational"}, Texts(frmForm.lvwConstraintTypes))
        ' The type chosen before survives.
        Assert.Equal({"Capacity"}, SelectedTexts(frmForm.lvwConstraintTypes))
        Assert.Equal({"Gate congestion"}, Texts(frmForm.lvwConstraints))
        Choose(frmForm.lvwConstraintTypes, "Operational")
        Assert.Equal({"Inspector's manual checks", "Truck queuing at the gate"}, Texts(frmForm.lvwConstraints))
        ' Of the two names, only the first ends up selected after the type changes.
        Assert.Equal({"Inspector's manual checks"}, SelectedTexts(frmForm.lvwConstraints))
        ' The improvement list follows the selected constraint name.
        Assert.Equal({"Automated inspection portal"}, Texts(frmForm.lvwImprovements))
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    ''' <summary>
    ''' Choosing an improvement type narrows the improvements, and each selected improvement adds
    ''' its own projects to the project list.
    ''' </summary>
    <Fact>
    Public Sub ImprovementTypeNarrowsImprovementsAndProjectsFollowSeveral()
        Dim frmForm As frmMain = OpenMain()
        Assert.Equal({"Infrastructure", "Operations"}, Texts(frmForm.lvwImprovementTypes))
        Choose(frmForm.lvwImprovementTypes, "Operations")
        Assert.Equal({"Berth scheduling", "Vessel arrival planning"}, Texts(frmForm.lvwImprovements))
        Assert.Equal({"Harbor Berth Program"}, Texts(frmForm.lvwImplementedProjects))
        ' Choose adds to the selection, so Berth scheduling stays selected beside the new item.
        Choose(frmForm.lvwImprovements, "Vessel arrival planning")
        Assert.Equal({"Berth scheduling", "Vessel arrival planning"}, SelectedTexts(frmForm.lvwImprovements))
        ' These are two distinct projects that share a name, one for each selected improvement;
        ' the details test finds two ProjectNumber rows for them.
        Assert.Equal({"Harbor Berth Program", "Harbor Berth Program"}, Texts(frmForm.lvwImplementedProjects))
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    ''' <summary>
    ''' Selecting both same-name projects lays their fields one after the other in the grid, with
    ''' blank rows between them.
    ''' </summary>
    <Fact>
    Public Sub ChosenProjectsFillTheDetailsGrid()
        Dim frmForm As frmMain = OpenMain()
        Choose(frmForm.lvwImprovementTypes, "Operations")
        Choose(frmForm.lvwImprovements, "Vessel arrival planning")
        ' Choose finds the first item with that text; the next line selects the second one as
        ' well.
        Choose(frmForm.lvwImplementedProjects, "Harbor Berth Program")
        frmForm.lvwImplementedProjects.Items(1).Selected = True
        Application.DoEvents()
        ' 18 fields of one project, two blank rows, 16 of the other, whose ProjectedValue and
        ' DetailLink are null.
        Dim sLabels As String() = Labels(frmForm)
        ' 18 + 2 + 16 = 36 rows.
        Assert.Equal(36, sLabels.Length)
        Assert.Equal(2, sLabels.Count(Function(sLabel) sLabel = "ProjectNumber"))
        Assert.Equal(1, sLabels.Count(Function(sLabel) sLabel = "ProjectedValue"))
        ' The two separator rows have no label.
        Assert.Equal(2, sLabels.Count(Function(sLabel) sLabel Is Nothing))
        ' The test does not fix which project comes first, so the cost may belong to either one.
        Dim iCost As Integer = Array.IndexOf(sLabels, "Cost")
        ' Costs are shown as currency in the current culture, so the expected texts are formatted
        ' the same way.
        Assert.Contains(frmForm.grdDetails(iCost, 1), {250000D.ToString("C"), 90000D.ToString("C")})
        ' Row 0 holds the first project's name in its value column.
        Assert.Equal("Harbor Berth Program", frmForm.grdDetails(0, 1))
        ' One shown project with a DetailLink is enough to enable the Links button.
        Assert.True(frmForm.btnLink.Enabled)
        ' The project without a DetailLink alone leaves Links disabled.
        frmForm.lvwImplementedProjects.Items(If(Labels(frmForm).Contains("DetailLink"), 0, 1)).Selected = False
        Application.DoEvents()
        ' The 16 rows belong to the project whose two null fields get no rows, and no separator
        ' rows are added when only one project is shown.
        Assert.Equal(16, frmForm.grdDetails.Rows.Count)
        Assert.False(frmForm.btnLink.Enabled)
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    ' Mono hands neither link to a desktop opener; with its process log on, it writes each name
    ' it was given. The test runs itself again in a process with that log, and reads it.
    <Fact>
    Public Sub LinksOpensThePdfFromDocumentsAndTheWebAddressAsItIs()
        ' In the child run, started below with the log variables set, the test only clicks Links
        ' and returns, so that the parent can read what Mono logged.
        If Environment.GetEnvironmentVariable("MONO_LOG_MASK") = "io-layer-process" Then
            Dim frmForm As frmMain = OpenMain()
            Choose(frmForm.lvwImprovementTypes, "Operations")
            ' The first Harbor Berth Program item is the project whose links the parent checks.
            Choose(frmForm.lvwImplementedProjects, "Harbor Berth Program")
            frmForm.btnLink.PerformClick()
            frmForm.Close()
            Return
        End If
        ' The child runs the same test runner, taken from this process's own command line, on the
        ' test assembly and limited to this one method.
        Dim objStart As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" -method {2}.{3}", _
            Environment.GetCommandLineArgs()(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LCIAT.Tests.dll"), _
            Me.GetType().FullName, NameOf(LinksOpensThePdfFromDocumentsAndTheWebAddressAsItIs)))
        ' Redirecting output and setting EnvironmentVariables both need UseShellExecute turned
        ' off.
        objStart.UseShellExecute = False
        objStart.RedirectStandardOutput = True
        objStart.EnvironmentVariables("MONO_LOG_LEVEL") = "debug"
        objStart.EnvironmentVariables("MONO_LOG_MASK") = "io-layer-process"
        Dim sLog As String
        Using objProcess As Process = Process.Start(objStart)
            ' The output is read to its end before waiting, so a full pipe cannot block the child
            ' while the parent waits for it to exit.
            sLog = objProcess.StandardOutput.ReadToEnd()
            objProcess.WaitForExit()
        End Using
        ' The log shows a Unix path, so the backslashes become slashes, and the trailing vbLf
        ' makes the whole name match and not just a prefix of it.
        Assert.Contains("find executable " & (Application.StartupPath & "\Documents\BerthScheduling.pdf").Replace("\", "/") & vbLf, sLog)
        Assert.Contains("find executable http://www.example.org/berth-scheduling" & vbLf, sLog)
    End Sub

    ''' <summary>
    ''' The apostrophe in the chosen name must reach the project query without breaking it.
    ''' </summary>
    <Fact>
    Public Sub QueryByConstraintNameWithAnApostropheJumpsToItsProjects()
        Dim frmForm As frmMain = OpenMain()
        Click(frmForm, "btnNext")
        frmForm.optQuery.Checked = True
        frmForm.cboConstraints.SelectedItem = "Inspector's manual checks"
        Click(frmForm, "btnNext")
        ' In query mode, Next skips from the method page straight to the solutions page.
        Assert.True(frmForm.pgeSolutions.Selected)
        Assert.Equal({"Inspection Portal Upgrade"}, SelectedTexts(frmForm.lvwImplementedProjects))
        Assert.Equal("Inspection Portal Upgrade", frmForm.grdDetails(0, 1))
        ' Back from solutions returns to the method page over the skipped pages.
        Click(frmForm, "btnBack")
        Assert.True(frmForm.pgeMethod.Selected)
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    <Fact>
    Public Sub QueryByImprovementOrProjectNameFindsEveryMatch()
        Dim frmForm As frmMain = OpenMain()
        Click(frmForm, "btnNext")
        frmForm.optQuery.Checked = True
        frmForm.cboImprovements.SelectedItem = "Lock scheduling"
        Click(frmForm, "btnNext")
        Assert.Equal({"Lock Scheduling Demonstration"}, Texts(frmForm.lvwImplementedProjects))
        Click(frmForm, "btnBack")
        ' Picking a project name switches the query to projects, as the method page test shows.
        frmForm.cboProjects.SelectedItem = "Harbor Berth Program"
        Click(frmForm, "btnNext")
        Assert.Equal({"Harbor Berth Program", "Harbor Berth Program"}, Texts(frmForm.lvwImplementedProjects))
        ' Both same-name projects are listed, but only one of them is selected.
        Assert.Equal(1, SelectedTexts(frmForm.lvwImplementedProjects).Length)
        Assert.Empty(Messages)
        frmForm.Close()
    End Sub

    <Fact>
    Public Sub WizardButtonsStepThroughThePagesAndClose()
        Dim frmForm As frmMain = OpenMain()
        Dim pgePages As WizardPage() = {frmForm.pgeWelcome, frmForm.pgeMethod, frmForm.pgeModes, frmForm.pgeConstraints, frmForm.pgeImprovements, frmForm.pgeSolutions}
        ' Finish stays hidden on each of pages 0 to 4, and each Next sets the wizard title to the
        ' new page's title.
        For iPage As Integer = 1 To 5
            Assert.Equal(Status.No, frmForm.objWizard.ShowFinishButton)
            Click(frmForm, "btnNext")
            Assert.True(pgePages(iPage).Selected)
            Assert.Equal(pgePages(iPage).Title, frmForm.objWizard.Title)
        Next
        Assert.Equal(Status.Yes, frmForm.objWizard.ShowFinishButton)
        Assert.Equal(Status.No, frmForm.objWizard.ShowNextButton)
        Click(frmForm, "btnBack")
        Assert.True(frmForm.pgeImprovements.Selected)
        Assert.Equal(Status.Yes, frmForm.objWizard.ShowNextButton)
        ' Cancel on a later page returns to the method page, and only a second Cancel closes and
        ' disposes the form.
        Click(frmForm, "btnCancel")
        Assert.True(frmForm.pgeMethod.Selected)
        Assert.False(frmForm.IsDisposed)
        Click(frmForm, "btnCancel")
        Assert.True(frmForm.IsDisposed)
        frmForm = OpenMain()
        ' Jumping straight to the last page is enough for Finish to close the form.
        frmForm.pgeSolutions.Selected = True
        Click(frmForm, "btnFinish")
        Assert.True(frmForm.IsDisposed)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ResizeKeepsPanelsInTheirGridAndColumnsAsWideAsTheirLists()
        Dim frmForm As frmMain = OpenMain()
        Dim lvwLists As ListView() = {frmForm.lvwModes, frmForm.lvwSubModes, frmForm.lvwConstraintLocations, frmForm.lvwConstraintTypes, _
            frmForm.lvwConstraints, frmForm.lvwImprovementTypes, frmForm.lvwImprovements, frmForm.lvwImplementedProjects}
        ' The form first grows by 300 and then shrinks by 200, so both directions of the resize
        ' are checked.
        For Each iGrowth As Integer In {300, -200}
            Dim iWidth As Integer = frmForm.pnlModes.Width
            frmForm.Size = New Size(frmForm.Width + iGrowth, frmForm.Height + iGrowth)
            Application.DoEvents()
            Assert.Equal(Math.Sign(iGrowth), Math.Sign(frmForm.pnlModes.Width - iWidth))
            ' pnlModes stays at about 48.2 to 48.3 percent of szModes' width, with one pixel of
            ' slack either way for rounding.
            Assert.InRange(frmForm.pnlModes.Width, frmForm.szModes.Width * 0.482 - 1, frmForm.szModes.Width * 0.483 + 1)
            ' A 4-pixel gap separates the two panels.
            Assert.Equal(frmForm.pnlModes.Right + 4, frmForm.pnlSubModes.Left)
            Assert.Equal(frmForm.pnlConstraintType.Bottom, frmForm.pnlConstraintName.Bottom)
            For Each lvwList As ListView In lvwLists
                ' The single column fills the list's client width minus room for a vertical scroll
                ' bar.
                Assert.Equal(lvwList.ClientSize.Width - SystemInformation.VerticalScrollBarWidth, lvwList.Columns(0).Width)
            Next
        Next
        frmForm.Close()
    End Sub

End Class
