Imports System.Reflection

' The trial check at start (GetWinIni, GetTrialDate) and its dialogs, on this run's own registry.
Public Class TrialTests
    Inherits ProgramTest

    ''' <summary>
    ''' A fresh start opens with seven trial days left and seeds F, S, D and R: S with today's date
    ''' in Date2String form, the others with 0.
    ''' </summary>
    <Fact>
    Public Sub FreshStartSeedsTheRegistryAndStartsTheTrialInDlgInfo()
        Dim main As frmMain = Driver.StartMain()
        Assert.Equal("はいぱー値札作成 64　試用期間はあと7日です", main.Text)
        Assert.Equal({"0", Date2String(Today), "0", "0"}, {GetReg(0, Key, "F"), GetReg(0, Key, "S"), GetReg(0, Key, "D"), GetReg(0, Key, "R")})
    End Sub

    <Fact>
    Public Sub TrialOverBringsDlgReReg()
        ' Nine days back lies beyond the seven days a fresh start shows, so the trial is over.
        Driver.Seed(Today.AddDays(-9))
        Dim reReg As Boolean
        Try
            Using Driver.Watch(Sub(f)
                                   If TypeOf f Is dlgReReg Then
                                       reReg = True
                                       ' dlgReReg ends the process when it closes unregistered, and no
                                       ' key registers: the flag stands in so that the test run survives.
                                       blnRegisted = True
                                       CType(f, dlgReReg).cmdEnd.PerformClick()
                                   End If
                               End Sub)
                ' fresh:=False keeps the seeded registry instead of starting clean.
                Driver.StartMain(fresh:=False)
                Assert.True(reReg)
            End Using
        Finally
            ' Reset even when StartMain or the assertion fails, so later tests start unregistered.
            blnRegisted = False
        End Try
    End Sub

    ''' <summary>
    ''' A malformed key and an empty one are both refused, each with its own message box, and the
    ''' dialog stays open after both.
    ''' </summary>
    <Fact>
    Public Sub DlgRegRefusesEveryKey()
        Dim messages As New List(Of String)
        Using Driver.Watch(Sub(f)
                               If TypeOf f Is dlgReg Then
                                   Dim reg As dlgReg = f
                                   reg.txtKey.Text = "ABCD-EFGH-1234"
                                   reg.OKButton.PerformClick()
                                   reg.txtKey.Text = ""
                                   reg.OKButton.PerformClick()
                                   ' Recorded after both refusals, showing that dlgReg is still
                                   ' visible.
                                   messages.Add(reg.Visible.ToString())
                                   reg.CancelButton_Renamed.PerformClick()
                               ElseIf f.Name = "" Then
                                   ' Mono's message box keeps its text in msgbox_text.
                                   messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                   ' Setting DialogResult closes the message box, so the OK click
                                   ' returns.
                                   f.DialogResult = DialogResult.OK
                               End If
                           End Sub)
            Dim main As frmMain = Driver.StartMain()
            main.mnuReg_Click(Nothing, Nothing)
            Assert.Equal({"登録キーが正しくありません", "登録キーを入力してください", "True"}, messages)
            Assert.False(blnRegisted)
            Assert.True(main.mnuReg.Enabled)
        End Using
        ' Checked after the watcher ends: the refusals left F at 0.
        Assert.Equal("0", GetReg(0, Key, "F"))
    End Sub

End Class
