Imports System.Reflection
Imports Microsoft.Win32

' Every test that starts frmMain shares the registry and the default forms, so none runs beside
' another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The trial check at start (GetWinIni, GetTrialDate) and its dialogs, on this run's own registry.
Public Class TrialTests

    Private Const Key As String = "Software\BelleTo\HpcMaker"

    <Fact>
    Public Sub FreshStartSeedsTheRegistryAndStartsTheTrialInDlgInfo()
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Dim shown As New List(Of String)
        Using Driver.Watch(Sub(f)
                               shown.Add(f.Name)
                               If TypeOf f Is dlgInfo Then CType(f, dlgInfo).OKButton.PerformClick()
                           End Sub)
            Dim main As frmMain = Driver.StartMain()
            Assert.Equal("はいぱー値札作成 64　試用期間はあと7日です", main.Text)
            main.Close()
        End Using
        Assert.Contains("dlgInfo", shown)
        Assert.Equal({"0", Date2String(Today), "0", "0"}, {GetReg(0, Key, "F"), GetReg(0, Key, "S"), GetReg(0, Key, "D"), GetReg(0, Key, "R")})
    End Sub

    <Fact>
    Public Sub TrialOverBringsDlgReReg()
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
                Dim main As frmMain = Driver.StartMain()
                Assert.True(reReg)
                Assert.Equal("はいぱー値札作成 64 ご登録ありがとうございました", main.Text)
                main.Close()
            End Using
        Finally
            blnRegisted = False
            Driver.Seed(Today)
        End Try
    End Sub

    <Fact>
    Public Sub DlgRegRefusesEveryKey()
        Driver.Seed(Today)
        Dim messages As New List(Of String)
        Using Driver.Watch(Sub(f)
                               If TypeOf f Is dlgReg Then
                                   Dim reg As dlgReg = f
                                   reg.txtKey.Text = "ABCD-EFGH-1234"
                                   reg.OKButton.PerformClick()
                                   reg.txtKey.Text = ""
                                   reg.OKButton.PerformClick()
                                   messages.Add(reg.Visible.ToString())
                                   reg.CancelButton_Renamed.PerformClick()
                               ElseIf f.Name = "" Then
                                   ' Mono's message box keeps its text in msgbox_text.
                                   messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                   f.DialogResult = DialogResult.OK
                               End If
                           End Sub)
            Dim main As frmMain = Driver.StartMain()
            main.mnuReg_Click(Nothing, Nothing)
            Assert.Equal({"登録キーが正しくありません", "登録キーを入力してください", "True"}, messages)
            Assert.False(blnRegisted)
            Assert.True(main.mnuReg.Enabled)
            Assert.Equal("はいぱー値札作成 64　試用期間はあと7日です", main.Text)
            ' An owned dialog left to the finalizer would lay out its disposed owner.
            Global.HpcMakerCm.My.MyProject.Forms.dlgReg = Nothing
            main.Close()
        End Using
        Assert.Equal("0", GetReg(0, Key, "F"))
    End Sub

End Class

' Starts the default frmMain as the program does and drives the modal dialogs it opens.
Friend Module Driver

    ' A registry that passes the check with the trial begun on the given day, so nothing modal
    ' shows at start.
    Sub Seed(ByVal start As Date)
        For Each v As String() In {({"F", "0"}), ({"D", "0"}), ({"R", "1"}), ({"S", Date2String(start)})}
            SetReg(0, "Software\BelleTo\HpcMaker", v(0), v(1))
        Next
    End Sub

    Function StartMain() As frmMain
        ' The bar code images are copied on the first start only when the folder is missing; this
        ' run has none to copy.
        Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GALVOVAN SolmeLor", "HpcMakerEx", "BarCode"))
        ' A window left open by a failed test is dropped, so that Load runs again.
        Global.HpcMakerCm.My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = Global.HpcMakerCm.My.MyProject.Forms.frmMain
        ' A modal loop that ended in an earlier test can leave its quit message behind.
        Application.DoEvents()
        main.Show()
        ' As a click on the splash does: until it closes, frmMain is disabled and can't be closed.
        Global.HpcMakerCm.My.MyProject.Forms.dlgSplash.Close()
        Return main
    End Function

    ' Calls act each time a form shows (a shown dialog gets a new window), outside the timer's
    ' tick so that a dialog act opens is seen in turn.
    Function Watch(ByVal act As Action(Of Form)) As IDisposable
        Dim seen As New List(Of IntPtr)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If f.Visible AndAlso Not seen.Contains(f.Handle) Then
                                       seen.Add(f.Handle)
                                       f.BeginInvoke(act, f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

End Module
