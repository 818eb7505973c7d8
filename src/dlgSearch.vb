''' <summary>
''' Search dialog that hands a keyword to the main form and steps forward or backward through its
''' data. Each search button copies the text into the shared strFind, clears the shared blnEndFind
''' flag, calls frmMain.FindNext or FindRev, and then reads the flag to disable the direction that
''' hit its end. Button states follow the text box, and closing the dialog gives the main form's
''' menu and list view their state back.
''' </summary>
Friend Class dlgSearch
	Inherits System.Windows.Forms.Form
	'================================================================================
	' 名称: 検索ダイアログ風ボタン名 = btnFind_Click()
	'       前を検索ダイアログ風ボタン名 = btnFindRev_Click()
	' 機能: キーワードに該当するデータを前後方向に検索する。
	'       前後方向チェックは該当データのフォーカス表示も行う。
	'--------------------------------------------------------------------------------
	Private Sub btnFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFind.Click
		On Error GoTo ERR602_01
		' An empty keyword does nothing, so strFind keeps its previous value.
		If txtFind.Text <> "" Then
			strFind = txtFind.Text
			' The flag is cleared just before the call and read right after it, so only this
			' search decides the buttons; e.g. a forward search ending with the flag True disables
			' btnFind and leaves btnFindRev usable.
			blnEndFind = False
			Call frmMain.FindNext()
			Me.BringToFront()
			If blnEndFind Then btnFind.Enabled = False
			btnFindRev.Enabled = True
		End If
		Exit Sub
' Any runtime error in this handler, including one raised inside frmMain.FindNext, lands here,
' leaves the buttons as they were and is cleared after the message.
ERR602_01: 
		MsgBox("エラーが発生しました(dlgSearch.btnFind_Click)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub

	Private Sub btnFindRev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFindRev.Click
		On Error GoTo ERR602_02
		If txtFind.Text <> "" Then
			strFind = txtFind.Text
			blnEndFind = False
			Call frmMain.FindRev()
			Me.BringToFront()
			' Mirror of the forward case: reaching the end going backward disables only btnFindRev
			' and re-enables btnFind.
			If blnEndFind Then btnFindRev.Enabled = False
			btnFind.Enabled = True
		End If
		Exit Sub
ERR602_02: 
		MsgBox("エラーが発生しました(dlgSearch.btnFindRev_Click)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	'================================================================================
	' 名称: 検索ダイアログ風ボタン名 = CancelButton_Click()
	' 機能: Click event of CancelButton.
	'--------------------------------------------------------------------------------
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	'================================================================================
	' 名称: 検索ダイアログ 簡易名 = Form_Load()
	' 機能: Form_Load event procedure.
	'--------------------------------------------------------------------------------
	Private Sub dlgSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Both directions start disabled until txtFind_TextChanged sees a non-empty keyword.
		btnFind.Enabled = False
		btnFindRev.Enabled = False
	End Sub
	'================================================================================
	' 名称: 検索ダイアログ 簡易名 = Form_Unload()
	' 機能: Form_Unload event procedure.
	'--------------------------------------------------------------------------------
	Private Sub dlgSearch_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim objDataListView As System.Windows.Forms.ListView
		' Closing re-enables the main form's find menu and moves focus back to its list view.
		frmMain.mnuFind.Enabled = True
		objDataListView = frmMain.ListView1
		objDataListView.Focus()
		' A zero item count means False here. The edit buttons come back only when an item has
		' the focus and is also selected.
		If objDataListView.Items.Count Then
			If objDataListView.FocusedItem IsNot Nothing AndAlso objDataListView.FocusedItem.Selected = True Then
				frmMain.cmd新規.Enabled = True
				frmMain.cmdDelete.Enabled = True
			End If
		End If
		objDataListView = Nothing
	End Sub
	'================================================================================
	' 名称: 検索ダイアログ 簡易名 = txtFind_Change()
	' 機能: Change event of txtFind.
	'--------------------------------------------------------------------------------
	Private Sub txtFind_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFind.TextChanged
		' Any edit to the keyword re-enables both directions, undoing a disable left by an earlier
		' end-of-data result; clearing the box disables both.
		If txtFind.Text <> "" Then
			btnFind.Enabled = True
			btnFindRev.Enabled = True
		Else
			btnFind.Enabled = False
			btnFindRev.Enabled = False
		End If
	End Sub
End Class
