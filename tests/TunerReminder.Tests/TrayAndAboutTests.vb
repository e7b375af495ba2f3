''' <summary>
''' Checks two menus of the main window on the program instance that Ui starts once and every test
''' shares. In the first check, the About item shows the SplashScreen2 default form with its two
''' buttons and version text, and Button1 hides it again. In the second, a right click on the tray
''' icon goes through Form1's private tray_MouseClick handler by reflection, and trayform's private
''' _trayMenu is read by reflection too. Its item texts must match, its "On top" item must flip
''' Form1.TopMost, and closing it must hide trayform. The final main-menu click flips TopMost back
''' for later tests.
''' </summary>
Public Class TrayAndAboutTests

    <Fact>
    Sub AboutMenuShowsTheSplashScreenWithItsButtons()
        Ui.StartProgram()
        Ui.Run(Sub()
                   Ui.Main.AboutToolStripMenuItem.PerformClick()
                   Dim about = Global.TunerReminder.My.MyProject.Forms.SplashScreen2
                   Assert.True(about.Visible)
                   Assert.True(about.Button1.Visible AndAlso about.btnEnterKey.Visible)
                   Assert.Equal("Version " & Application.ProductVersion, about.Version.Text)
                   about.Button1.PerformClick()
                   Assert.False(about.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub TrayRightClickOpensTheMenuWhoseItemsActLikeTheMainMenu()
        Ui.StartProgram()
        Dim onTop = Ui.Run(Function() Ui.Main.TopMost)
        Dim menu = Ui.Run(Function()
                              Dim f = Ui.Main
                              Dim click = f.GetType().GetMethod("tray_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                              click.Invoke(f, {f.tray, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
                              Dim tray = Global.TunerReminder.My.MyProject.Forms.trayform
                              ' Xvfb has no window manager to send the activation that Activate asks for.
                              tray.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tray, {EventArgs.Empty})
                              Return CType(tray.GetType().GetField("_trayMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tray), ContextMenuStrip)
                          End Function)
        Assert.True(Ui.WaitFor(Function() menu.Visible))
        Ui.Run(Sub()
                   Assert.Equal({"Setup", "Add/Change", "On top", "Exit", "?"}, menu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
                   menu.Items(2).PerformClick()
                   Assert.NotEqual(onTop, Ui.Main.TopMost)
                   menu.Close()
               End Sub)
        Assert.True(Ui.WaitFor(Function() Not Global.TunerReminder.My.MyProject.Forms.trayform.Visible))
        Ui.Run(Sub() Ui.Main.ToolStripMenuItemOnTop.PerformClick())
    End Sub
End Class
