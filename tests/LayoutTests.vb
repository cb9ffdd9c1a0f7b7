''' <summary>The data forms on the stand-in framework: status messages and fields show whole, the cancel date takes
''' typing after a refused save, and the mode label names the framework's modes.</summary>
Public Class LayoutTests
    ''' <summary>The form's visible controls that lie outside its client area or under its status strips.</summary>
    Private Shared Function OutOfSight(ByVal f As Form) As String()
        ' Lets pending layout and paint messages run first, so the bounds read below are the ones
        ' after the form has arranged its controls.
        Application.DoEvents()
        ' Only the form's direct children whose names end in StatusStrip count as strips. Their
        ' Bounds are already in the form's client coordinates, the same space each control
        ' rectangle is mapped into below.
        Dim strips = f.Controls.OfType(Of StatusStrip)().Where(Function(s) s.Name.EndsWith("StatusStrip")).Select(Function(s) s.Bounds).ToList
        Dim found As New List(Of String)
        ' Walks the control tree depth first. The lambda is held in an Action variable so that it
        ' can call itself for each child container.
        Dim visit As Action(Of Control) = Sub(parent)
                                              For Each c As Control In parent.Controls
                                                  ' Hidden controls and the tool and status strips
                                                  ' themselves are skipped, so a strip is never
                                                  ' reported as lying under a strip.
                                                  If Not c.Visible OrElse TypeOf c Is StatusStrip OrElse TypeOf c Is ToolStrip Then Continue For
                                                  ' Maps the control's client area to the screen and
                                                  ' back into the form's client space. This lets
                                                  ' nested controls be compared with the form's
                                                  ' ClientRectangle whatever their parent is.
                                                  Dim r = f.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))
                                                  ' A control is reported by Name when any part of it
                                                  ' lies outside the form's client area or touches a
                                                  ' status strip. A reported control is still searched
                                                  ' for children.
                                                  If Not f.ClientRectangle.Contains(r) OrElse strips.Any(Function(s) s.IntersectsWith(r)) Then found.Add(c.Name)
                                                  ' A grid is checked only by its outer rectangle; the
                                                  ' controls inside it are not visited.
                                                  If Not TypeOf c Is DataGridView Then visit(c)
                                              Next
                                          End Sub
        visit(f)
        Return found.ToArray
    End Function

    <Fact>
    Public Sub MessagesAndFieldsShowWhole()
        ' Keyed by form type name. The Keys assertion at the end relies on the dictionary giving
        ' keys back in insertion order, which also proves each form was reached, in that order.
        Dim hidden As New Dictionary(Of String, String())
        Dim messages As New List(Of String)
        ' Each WhenOpen handler is registered before the action that opens its form, since the
        ' form opens during that action.
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           hidden("FrmWarrCancel") = OutOfSight(f)
                                                                           ' The deduction editor and the W4 form are opened
                                                                           ' from inside the cancel form's handler, while the
                                                                           ' cancel form is still shown.
                                                                           PayHandWarrantTests.OnFirstDeduction(f, Sub(d)
                                                                                                                       hidden("FrmWarrDedEdit") = OutOfSight(d)
                                                                                                                       d.Close()
                                                                                                                   End Sub)
                                                                           WhenOpen(Of FrmWarrW4)(Sub(w)
                                                                                                      hidden("FrmWarrW4") = OutOfSight(w)
                                                                                                      w.Close()
                                                                                                  End Sub)
                                                                           f.TsbW4.PerformClick()
                                                                           ' Answers No to the question raised by the close, so
                                                                           ' the form closes without saving.
                                                                           AnswerWith = DialogResult.No
                                                                           f.Close()
                                                                       End Sub)
                                            Press(PayHandWarrantTests.Search(main, "300003").TsbReissue)
                                            ' OK is the answer given to the question the uncancel
                                            ' asks.
                                            AnswerWith = DialogResult.OK
                                            WhenOpen(Of frmWARUCP)(Sub(f)
                                                                       Press(f.tsmUncancelWarrant)
                                                                       ' Status text is read right after the action, so it
                                                                       ' holds that action's message; only its first line
                                                                       ' is compared at the end.
                                                                       messages.Add(StatusText(f))
                                                                       hidden("frmWARUCP") = OutOfSight(f)
                                                                       f.Close()
                                                                   End Sub)
                                            PayWarrantTests.SearchOne(main, "WARUCP", "300003")
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       WhenOpen(Of frmCancelWarrantInfo)(Sub(d)
                                                                                                             ' A cancel date outside the fiscal year makes OK
                                                                                                             ' refuse the save and put the fiscal-year message in
                                                                                                             ' the status, which is what gets measured. Cancel
                                                                                                             ' then leaves the dialog without saving.
                                                                                                             d.qdtCancelDate.Text = "08/01/2026"
                                                                                                             d.txtCancelDesc.Text = "LOST IN MAIL"
                                                                                                             d.btnOK.PerformClick()
                                                                                                             messages.Add(StatusText(d))
                                                                                                             hidden("frmCancelWarrantInfo") = OutOfSight(d)
                                                                                                             d.btnCancel.PerformClick()
                                                                                                         End Sub)
                                                                       f.tsbCancelWarrant.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            ' This search opens frmWARAPC, whose handler presses
                                            ' Cancel Warrant to bring up the cancel info dialog.
                                            ApWarrantTests.SearchOne(main, "WARAPC", "100001")
                                            main.OpenScreen("REC010")
                                            ' The screen must have opened exactly one frmREC010,
                                            ' or Single fails.
                                            Dim rec = Application.OpenForms.OfType(Of frmREC010)().Single()
                                            messages.Add(StatusText(rec))
                                            hidden("frmREC010") = OutOfSight(rec)
                                            rec.Close()
                                        End Sub)
        Assert.Equal({"FrmWarrCancel", "FrmWarrDedEdit", "FrmWarrW4", "frmWARUCP", "frmCancelWarrantInfo", "frmREC010"}, hidden.Keys)
        ' Each failure message names the form and the controls that were found out of sight.
        Assert.All(hidden, Sub(h) Assert.True(h.Value.Length = 0, h.Key & ": " & String.Join(", ", h.Value)))
        ' Split keeps the first line of each status text and TrimEnd drops trailing padding, so
        ' only the headline message is compared.
        Assert.Equal({"PAY warrant 00300003 uncanceled", "Please enter a cancelation date in FY 2026", "3 accounts found"}, messages.Select(Function(m) Split(m, vbLf)(0).TrimEnd))
    End Sub

    <Fact>
    Public Sub TheCancelDateTakesTypingAfterARefusedSave()
        Dim typed As String = Nothing
        PayHandWarrantTests.OnReissueForm(Sub(f)
                                              ' A blank cancel date makes the save fail with the
                                              ' Invalid Date message asserted below.
                                              f.DtpCancelDate.Text = ""
                                              f.TxtReason.Text = "X"
                                              f.tsbSave.PerformClick()
                                              ' Typed on the keyboard, into whatever has the focus.
                                              Process.Start("xdotool", "type --delay 20 03/15/2026").WaitForExit()
                                              ' Polls until the field shows the typed text, giving
                                              ' up at the limit of 5; the assertion below then
                                              ' reports what actually arrived.
                                              WaitFor(Function() f.DtpCancelDate.Text = "03/15/2026", 5)
                                              typed = f.DtpCancelDate.Text
                                              ' No answers the close's question, so the form
                                              ' closes unsaved.
                                              AnswerWith = DialogResult.No
                                              f.Close()
                                          End Sub)
        Assert.Contains("Invalid Date", Messages)
        Assert.Equal("03/15/2026", typed)
    End Sub

    <Fact>
    Public Sub ACanceledApWarrantShowsTheBrowseMode()
        Dim label As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       ' Read while the form is still open; the panel shows
                                                                       ' the data access mode the form entered for warrant
                                                                       ' 100006.
                                                                       label = f.SSManager.DataAccessModePanel.Text
                                                                       f.Close()
                                                                   End Sub)
                                            ApWarrantTests.SearchOne(main, "WARAPC", "100006")
                                        End Sub)
        Assert.Equal("Browse", label)
    End Sub
End Class
