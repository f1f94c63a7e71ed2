''' <summary>
''' Starts the program from registry values that UI.Start writes, then checks the main window's
''' start-up and its option and about controls. Forms are read on the program's thread through
''' UI.Run and UI.Get, and stored values are read through UI.ReadKey. Each test rewrites both keys
''' first, so it begins from the options and servers it passes.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartLoadsSavedServersWithMarksAndSizes()
        ' The first string sets the window and column sizes. A name whose value starts with
        ' *checked* comes back as a checked row, so Alpha is checked and Beta is not.
        Dim main As COD2SM.frmMain = UI.Start("h=300;w=600;c1w=150;c2w=140;c3w=60", "Alpha=*checked*127.0.0.1:28960", "Beta=127.0.0.1:28961")
        UI.Run(Sub()
                   Dim rows = main.lstServers.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) i.Text)
                   Assert.Equal(2, rows.Count)
                   Assert.True(rows("Alpha").Checked)
                   Assert.Equal("127.0.0.1:28960", rows("Alpha").SubItems(1).Text)
                   Assert.False(rows("Beta").Checked)
                   Assert.Equal("127.0.0.1:28961", rows("Beta").SubItems(1).Text)
                   ' The five sizes are compared in one array so that a failure shows them all: h
                   ' maps to Height, w to Width, and c1w, c2w and c3w to the first three columns.
                   Assert.Equal({300, 600, 150, 140, 60}, {main.Height, main.Width, main.lstServers.Columns(0).Width, main.lstServers.Columns(1).Width, main.lstServers.Columns(2).Width})
               End Sub)
    End Sub

    <Fact>
    Sub FirstStartWritesDefaultsAndAsksForTheAgreement()
        ' The answer is queued before the start so the agreement box that opens during it gets
        ' Yes; with no answer queued, the last button would be pressed.
        UI.Answers.Enqueue("Yes")
        ' Empty values make WriteKey delete those option values, so the program finds them unset,
        ' as on a first start.
        UI.Start("LIC=;1PN=;3AE=;4CS=;5CM=")
        Dim agreement As String = UI.Get(Function() COD2SM.My.MyProject.Forms.frmAbout.Label10.Text)
        Assert.Contains(agreement, UI.Seen.Single())
        Assert.Equal("YES", UI.ReadKey(UI.OptionsKey, "LIC"))
        Assert.Equal({"True", "True", "True", "0"}, {"1PN", "3AE", "4CS", "5CM"}.Select(Function(n) UI.ReadKey(UI.OptionsKey, n)))
    End Sub

    <Fact>
    Sub OptionsShowsTheStoredValuesAndSavesOnlyOnSave()
        Dim main As COD2SM.frmMain = UI.Start("1PN=True;3AE=False;4CS=True;5CM=2")
        Dim options As Func(Of COD2SM.frmOptions) = Function() COD2SM.My.MyProject.Forms.frmOptions
        UI.Run(Sub()
                   main.btnOpt.PerformClick()
                   Assert.Equal({True, False, True}, {options().chk1PN.Checked, options().chk3AE.Checked, options().chk4CS.Checked})
                   Assert.Equal(2, options().cmb5CM.SelectedIndex)
                   options().chk1PN.Checked = False
                   ' Cancel must hide the window without writing anything, which the read of 1PN
                   ' after this step checks against the stored True.
                   options().btnCancel.PerformClick()
                   Assert.False(options().Visible)
               End Sub)
        Assert.Equal("True", UI.ReadKey(UI.OptionsKey, "1PN"))
        UI.Run(Sub()
                   main.btnOpt.PerformClick()
                   options().chk1PN.Checked = False
                   options().chk3AE.Checked = True
                   options().chk4CS.Checked = False
                   options().cmb5CM.SelectedIndex = 1
                   options().btnSave.PerformClick()
               End Sub)
        Assert.Equal({"False", "True", "False", "1"}, {"1PN", "3AE", "4CS", "5CM"}.Select(Function(n) UI.ReadKey(UI.OptionsKey, n)))
    End Sub

    <Fact>
    Sub AboutLabelSwapsOnHoverAndOpensTheAgreement()
        Dim main As COD2SM.frmMain = UI.Start("")
        UI.Run(Sub()
                   UI.Raise(main.lblAbout1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
                   Assert.Equal({False, True}, {main.lblAbout1.Visible, main.lblAbout2.Visible})
                   ' lblAbout2 must take lblAbout1's exact place, so the swap does not move the
                   ' label under the pointer.
                   Assert.Equal(main.lblAbout1.Location, main.lblAbout2.Location)
                   UI.Raise(main.lblAbout2, "OnClick", EventArgs.Empty)
                   Dim about As COD2SM.frmAbout = COD2SM.My.MyProject.Forms.frmAbout
                   Assert.True(about.Visible)
                   Assert.Contains("without warranty", about.Label10.Text)
                   Assert.Equal("v1.0.0.0 by Alex Sample", about.lblVersion.Text)
                   about.btnClose.PerformClick()
                   Assert.False(about.Visible)
                   UI.Raise(main.lblAbout2, "OnMouseLeave", EventArgs.Empty)
                   Assert.Equal({True, False}, {main.lblAbout1.Visible, main.lblAbout2.Visible})
                   UI.Raise(main.lblversion, "OnClick", EventArgs.Empty)
                   Assert.True(COD2SM.My.MyProject.Forms.frmAbout.Visible)
               End Sub)
    End Sub
End Class
