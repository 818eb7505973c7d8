''' <summary>
''' Splash window that keeps the main form disabled while it is up and closes when Timer1 ticks or
''' when the user clicks the form or one of its controls. Each click handler calls Timer1_Tick
''' directly, so every dismissal goes through the same close. The FormClosed handler then shows the
''' main form if it is hidden and enables it again.
''' </summary>
Friend Class dlgSplash
	Inherits System.Windows.Forms.Form
	'================================================================================
	' 名称: スプラッシュ名 = dlgSplash_Click()
	' 機能: Click event of dlgSplash.
	'--------------------------------------------------------------------------------
	Private Sub dlgSplash_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
		Timer1_Tick(Timer1, New System.EventArgs())
	End Sub
	'================================================================================
	' 名称: スプラッシュ名 = dlgSplash_Load()
	' 機能: Form_Load event procedure.
	'--------------------------------------------------------------------------------
	Private Sub dlgSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			Dim lngRtn As Integer
			' Disabled here and enabled again in dlgSplash_FormClosed, so the main form takes no
			' input while the splash is shown.
			frmMain.Enabled = False
			' 最前面化処理
			lngRtn = SetWindowPos(Me.Handle.ToInt32, -1, 0, 0, 0, 0, 3)
			' Starting the timer is what later closes the splash on its own through Timer1_Tick.
			If Not Timer1.Enabled Then
				Timer1.Enabled = True
			End If
		Catch ex As Exception
			' If setup fails, the timer is stopped so it does not tick again, and closing runs
			' FormClosed, which re-enables the main form.
			Timer1.Enabled = False
			Me.Close()
		End Try
	End Sub
	'================================================================================
	' 名称: スプラッシュ名 = dlgSplash_Unload()
	' 機能: Form_Unload event procedure.
	'--------------------------------------------------------------------------------
	Private Sub dlgSplash_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The main form is shown only if it is still hidden, and it is enabled in every case,
		' undoing the disable from dlgSplash_Load.
		If frmMain.Visible = False Then
			frmMain.Show()
		End If
		frmMain.Enabled = True
	End Sub
	'================================================================================
	' 名称: スプラッシュ名 = Frame1_Click()
	' 機能: Click event of Frame1.
	'--------------------------------------------------------------------------------
	Private Sub Frame1_Click()
		' Same early dismissal as the other click handlers, routed through Timer1_Tick.
		Timer1_Tick(Timer1, New System.EventArgs())
	End Sub
    '================================================================================
    ' 名称: スプラッシュ名 = Label1_Click()
    ' 機能: Click event of Label1.
    '--------------------------------------------------------------------------------
    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click
        Timer1_Tick(Timer1, New System.EventArgs())
    End Sub
    '================================================================================
    ' 名称: スプラッシュ名 = Label2_Click()
    ' 機能: Click event of Label2.
    '--------------------------------------------------------------------------------
    Private Sub Label2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label2.Click
        Timer1_Tick(Timer1, New System.EventArgs())
    End Sub
    '================================================================================
    ' 名称: スプラッシュ名 = Picture1_Click()
    ' 機能: Click event of Picture1.
    '--------------------------------------------------------------------------------
    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click
		Timer1_Tick(Timer1, New System.EventArgs())
	End Sub
	'================================================================================
	' 名称: スプラッシュ名 = Timer1_Tick()
	' 機能: Timer event of Timer1.
	'--------------------------------------------------------------------------------
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Try
			Me.Close()
		Catch ex As Exception
			Err.Clear()
			Me.Close()
			frmMain.Enabled = True
		End Try
    End Sub
End Class
