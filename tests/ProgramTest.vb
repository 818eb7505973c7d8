Imports Microsoft.Win32

' The forms' tests share the registry, the module's settings and the default forms, so they must
' not run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A test of the program's forms. After it, the forms it left are disposed while their owners still
' stand (Mono's finalizer of a form whose owner is gone ends the process): first those already
' unreachable, then the default instances and the open forms, owned forms (message boxes, closed
' ones too) before their owners, so that the next test starts from new default instances.
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim forms As Object = HpcMakerCm.My.MyProject.Forms
        Dim left As IEnumerable(Of Form) = forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Where(Function(f) GetType(Form).IsAssignableFrom(f.FieldType)).Select(Function(f) CType(f.GetValue(forms), Form)).
            Concat(Application.OpenForms.Cast(Of Form)()).Where(Function(f) f IsNot Nothing).Distinct()
        Dim depth As Func(Of Form, Integer) = Function(f) If(f.Owner Is Nothing, 0, 1 + depth(f.Owner))
        For Each form As Form In left.OrderByDescending(depth).ToArray()
            For Each owned As Form In form.OwnedForms
                owned.Dispose()
            Next
            form.Dispose()
        Next
    End Sub

End Class

' Starts the default frmMain as the program does, behind its trial check, and drives the modal
' dialogs it opens.
Friend Module Driver

    Public Const Key As String = "Software\BelleTo\HpcMaker"

    ' A trial begun on the given day, as dlgInfo stores it.
    Sub Seed(ByVal start As Date)
        For Each v As String() In {({"F", "0"}), ({"D", "0"}), ({"R", "0"}), ({"S", Date2String(start)})}
            SetReg(0, Key, v(0), v(1))
        Next
    End Sub

    ' fresh: a new user's first start, with no registry values and no data folders; dlgInfo,
    ' which then shows, begins the trial. Else the registry is kept as Seed left it.
    Function StartMain(Optional ByVal fresh As Boolean = True) As frmMain
        If fresh Then
            Registry.CurrentUser.DeleteSubKeyTree(Key, False)
            For Each folder As String In {Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Environment.GetFolderPath(Environment.SpecialFolder.Personal)}
                If Directory.Exists(Path.Combine(folder, "GALVOVAN SolmeLor")) Then Directory.Delete(Path.Combine(folder, "GALVOVAN SolmeLor"), True)
            Next
        End If
        ' A window left open by a failed test is dropped, so that Load runs again.
        Global.HpcMakerCm.My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = Global.HpcMakerCm.My.MyProject.Forms.frmMain
        ' A modal loop that ended in an earlier test can leave its quit message behind.
        Application.DoEvents()
        Using Watch(Sub(f) If TypeOf f Is dlgInfo Then CType(f, dlgInfo).OKButton.PerformClick())
            main.Show()
        End Using
        ' As a click on the splash does: until it closes, frmMain is disabled and can't be closed.
        Global.HpcMakerCm.My.MyProject.Forms.dlgSplash.Close()
        Return main
    End Function

    ' The texts of the list's rows, subitem by subitem.
    Function Rows(ByVal main As frmMain) As String()()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()).ToArray()
    End Function

    ' Presses the message box's button of that text ("Yes", "No", "Cancel" as Mono writes them),
    ' or closes a box that has none.
    Sub Press(ByVal f As Form, ByVal text As String)
        Dim b As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = text)
        If b Is Nothing Then f.Close() Else b.PerformClick()
    End Sub

    ' A private part of Mono's file dialog: "form", "fileNameComboBox" or "openSaveButton".
    Function DialogField(ByVal d As FileDialog, ByVal name As String) As Object
        Return GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
    End Function

    ' A 40 x 20 image, ロゴ.gif, in the data folder that the logo dialogs open in.
    Sub PutLogo()
        Using logo As New Drawing.Bitmap(40, 20), gif As New MemoryStream()
            logo.Save(gif, Drawing.Imaging.ImageFormat.Gif)
            File.WriteAllBytes(Path.Combine(strMyDocPath, "ロゴ.gif"), gif.ToArray())
        End Using
    End Sub

    ' Types name into the file dialog d once, on its third tick, when Mono's file view has drawn
    ' the images' thumbnails (a click while it draws waits for them forever), and closes every
    ' other window that shows but those kept.
    Function AnswerOnce(ByVal d As FileDialog, ByVal name As String, ByVal ParamArray keep As Form()) As IDisposable
        Dim ticks As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If keep.Contains(f) Then Continue For
                                   If f Is DialogField(d, "form") AndAlso ticks < 3 Then
                                       ticks += 1
                                       If ticks < 3 Then Continue For
                                       CType(DialogField(d, "fileNameComboBox"), ComboBox).Text = name
                                       CType(DialogField(d, "openSaveButton"), Button).PerformClick()
                                   Else
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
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
