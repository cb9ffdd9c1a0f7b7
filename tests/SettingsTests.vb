Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

''' <summary>The Settings dialog from the main menu: colours and gradient kept between starts.</summary>
Public Class SettingsTests
    Private Shared Function Saved(ByVal key As String) As String
        ' This is the stored setting for user WARRUSER under the given key. It is Nothing when no
        ' row exists.
        Return TELTANORSystem.StandIn.Server.Current.Table("settings").Rows.Where(Function(r) r("User") = "WARRUSER" AndAlso r("Key") = key).Select(Function(r) r("Value")).FirstOrDefault()
    End Function

    <Fact>
    Public Sub OkKeepsColoursAndGradientForTheNextStart()
        Dim panelMode As LinearGradientMode
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmSettings)(Sub(dlg)
                                                                         Dim t = GetType(frmSettings)
                                                                         ' The two colours are written straight into the
                                                                         ' dialog's private fields through reflection. OK
                                                                         ' then saves them as if they had been chosen.
                                                                         t.GetField("_BackColor1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dlg, Color.Navy)
                                                                         t.GetField("_BackColor2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dlg, Color.Gold)
                                                                         dlg.rdoVertical.Checked = True
                                                                         dlg.btnOK.PerformClick()
                                                                     End Sub)
                                            ' The handler is registered first because this menu
                                            ' click shows the dialog.
                                            main.mnuSettings.PerformClick()
                                            panelMode = main.pnlRight.GradientMode
                                        End Sub)
        Assert.Equal(LinearGradientMode.Vertical, panelMode)
        ' LinearGradientMode.Vertical has the value 1, so the mode is stored as its number.
        Assert.Equal("1", Saved("GradientMode"))
        ' Blanking the shared settings first ensures the values checked below come from the
        ' reload, not from what the run left behind.
        frmSettings.SetGradientModeAndColors("", "", "")
        TELTANORStartup.GetSettings("WARRUSER", "GLD", "NORVATOR", "GENERAL", Nothing, False, False)
        ' The three values read back from the GENERAL settings are applied again, as at a new
        ' start.
        frmSettings.SetGradientModeAndColors(QSSXDSProxy.SettingValue("GENERAL", "GradientMode", ""), QSSXDSProxy.SettingValue("GENERAL", "BackColor1", ""), QSSXDSProxy.SettingValue("GENERAL", "BackColor2", ""))
        Assert.Equal(LinearGradientMode.Vertical, frmSettings.GradientMode)
        Assert.Equal(Color.Navy.ToArgb, frmSettings.BackColor1.ToArgb)
        Assert.Equal(Color.Gold.ToArgb, frmSettings.BackColor2.ToArgb)
    End Sub

    <Fact>
    Public Sub CancelChangesNothing()
        Dim shownChecked As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            ' The mode is set in memory before the dialog opens,
                                            ' so the dialog should show ForwardDiagonal as
                                            ' checked.
                                            frmSettings.GradientMode = LinearGradientMode.ForwardDiagonal
                                            WhenOpen(Of frmSettings)(Sub(dlg)
                                                                         shownChecked = dlg.rdoForwardDiagonal.Checked And Not dlg.rdoNone.Checked
                                                                         dlg.rdoHorizontal.Checked = True
                                                                         ' Cancel must throw away the Horizontal choice. The
                                                                         ' in-memory mode stays ForwardDiagonal, and the
                                                                         ' stored value stays 2, which is ForwardDiagonal's
                                                                         ' number.
                                                                         dlg.btnCancel.PerformClick()
                                                                     End Sub)
                                            main.mnuSettings.PerformClick()
                                        End Sub)
        Assert.True(shownChecked)
        Assert.Equal(LinearGradientMode.ForwardDiagonal, frmSettings.GradientMode)
        Assert.Equal("2", Saved("GradientMode"))
    End Sub
End Class
