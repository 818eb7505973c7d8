Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the value stored under "S" through GetReg and turns it into a date with String2Date.
	''' It then sets the window title and blnInTrial, or shows dlgReReg. If the stored value is
	''' empty or "0", or any step raises an error, the form is closed and End stops the whole
	''' program.
	''' </summary>
	Private Sub GetTrialDate()
		On Error GoTo GetTrialDateError
		
		' This flag is reset first, so only a dialog shown during this call can leave it True.
		blnOneTime = False
		
		Dim strTmp As String
		Dim dteTmp As Object
		Dim lngTmp As Integer
		
		strTmp = GetReg(&H80000001, "Software\BelleTo\HpcMaker", "S")
		' An empty value or "0" skips all date handling and goes straight to the failure message
		' and program exit in the Else branch.
		If strTmp <> "0" And strTmp <> "" Then
			dteTmp = String2Date(strTmp)
			' dteTmp is an Object, so with Option Strict Off this comparison with Today is
			' resolved at run time.
			If dteTmp > Today Then
				dlgReReg.ShowDialog()
				' The flags are read after the dialog closes. If neither is True, control falls
				' through to the day count below instead of exiting.
				If blnOneTime = True Then
					Me.Text = "はいぱー値札作成 64　ワンタイム試用中です"
					blnInTrial = True
					Exit Sub
				ElseIf blnRegisted = True Then 
					Me.Text = "はいぱー値札作成 64 ご登録ありがとうございました"
					mnuReg.Enabled = False
					blnInTrial = True
					Exit Sub
				End If
			End If
			' lngTmp is 7 minus the days from the stored date to today. A date 3 days back gives
			' 4, and one 8 days back gives -1. A date one day ahead gives 8, which this range
			' check accepts once the dialog above has returned without setting either flag.
			lngTmp = 7 - DateDiff(DateInterval.Day, dteTmp, Today)
			' Outside 0..8, dlgReReg is shown again. If it sets neither flag, the title stays
			' unchanged and blnInTrial is not set here.
			If lngTmp < 0 Or lngTmp > 8 Then
				dlgReReg.ShowDialog()
				If blnOneTime = True Then
					Me.Text = "はいぱー値札作成 64　ワンタイム試用中です"
					blnInTrial = True
				ElseIf blnRegisted = True Then 
					Me.Text = "はいぱー値札作成 64 ご登録ありがとうございました"
					mnuReg.Enabled = False
					blnInTrial = True
				End If
			Else
				' With 0 to 8 days left, the count is shown in the title, for example 4 for a date
				' 3 days back.
				Me.Text = "はいぱー値札作成 64　試用期間はあと" & Trim(CStr(lngTmp)) & "日です"
				blnInTrial = True
			End If
		Else
			Call MsgBox("初期化に失敗しました", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "初期化(GTD)")
			' End runs right after Close, so the process stops here and nothing after this call
			' runs.
			Me.Close()
			End
		End If
		
		Exit Sub
GetTrialDateError: 
		Call MsgBox("エラーが発生しました(GTD)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
		' As in the empty-value branch, any error ends the program rather than letting the form
		' continue.
		Me.Close()
		End
	End Sub
	
	''' <summary>
	''' Colors txt価格 and txt本体価格 with &amp;HC0FFFF and &amp;HFFFFFF, swapped according to
	''' bytIndicate. This matches which of the two SetTextBox treats as the stored value and which
	''' it derives. Any other bytIndicate value leaves both colors unchanged.
	''' </summary>
	Public Sub SetTxtBackColor()
		On Error GoTo SetTxtBackColorError
		
		Select Case bytIndicate
			Case 0
				txt価格.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
				txt本体価格.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
			Case 1
				txt価格.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
				txt本体価格.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
		End Select
		
		Exit Sub
SetTxtBackColorError: 
		Call MsgBox("エラーが発生しました(main.SetTxtBackColor)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Builds bar-image file names into strBarName from the digits in txtBarCode, loads them into
	''' the _Image1_n boxes and places each box right after the previous one. It computes the check
	''' digit itself and writes it to lblCD. Lengths other than 12 or 7 just clear the preview.
	''' </summary>
	Private Sub PreViewBarCode()
        ' A 15-character fixed string pads the code with trailing spaces. The Mid calls below only
        ' read the first 12 or 7 characters.
        Dim strTmp As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(15)
        Dim strTmpCode(12) As String
        Try
            Dim iLoop1 As Short
            Dim iChCount As Short

            ' The length alone picks the format: 12 data digits, or 7. The radio buttons are set
            ' to match even when the user changed them.
            Select Case Len(txtBarCode.Text)
                Case 12
                    _OptionType_0.Checked = True
                    _OptionType_1.Checked = False
                    strTmp.Value = txtBarCode.Text
                    '''''' Make Digit List ''''''
                    strTmpCode(0) = Microsoft.VisualBasic.Left(strTmp.Value, 1)
                    For iLoop1 = 1 To 11
                        strTmpCode(iLoop1) = Mid(strTmp.Value, iLoop1 + 1, 1)
                    Next
                    '''''' Calc Check Digit ''''''
                    iChCount = 0
                    ' Digits at even indexes count once and those at odd indexes three times. For
                    ' 490123456789 the even digits sum to 24 and the odd to 34×3=102, giving 126.
                    ' 126 mod 10 is 6, so the check digit is 10−6=4.
                    For iLoop1 = 0 To 11
                        If iLoop1 Mod 2 = 0 Then
                            ' CShort throws on a non-digit, and the Catch then shows the error
                            ' message with the preview left partly updated.
                            iChCount = iChCount + CShort(strTmpCode(iLoop1))
                        Else
                            iChCount = iChCount + (CShort(strTmpCode(iLoop1)) * 3)
                        End If
                    Next
                    ' A total ending in 0 gives a check digit of 0 rather than 10.
                    If iChCount Mod 10 = 0 Then
                        strTmpCode(12) = "0"
                    Else
                        strTmpCode(12) = CStr(10 - (iChCount Mod 10))
                    End If

                    ' Index 0 is the left guard image. Indexes 1–6 are the six left digits, 7 is
                    ' the centre guard, 8–13 are the right digits and 14 is the right guard.
                    strBarName(0) = strBarCodePath & "LB.bmp"
                    '''''' Make Filename List ''''''
                    Select Case strTmpCode(0)
                        Case "0"   '' LLLLLL RRRRRR
                            For iLoop1 = 1 To 6
                                strBarName(iLoop1) = strBarCodePath & strTmpCode(iLoop1) & "_L1.bmp"
                            Next

                        Case "1"   '' LLGLGG RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L1.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L1.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L2.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L2.bmp"

                        Case "2"   '' LLGGLG RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L1.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L2.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L1.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L2.bmp"

                        Case "3"   '' LLGGGL RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L1.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L2.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L2.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L1.bmp"

                        Case "4"   '' LGLLGG RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L1.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L1.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L2.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L2.bmp"

                        Case "5"   '' LGGLLG RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L1.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L1.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L2.bmp"

                        Case "6"   '' LGGGLL RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L2.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L1.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L1.bmp"

                        Case "7"   '' LGLGLG RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L1.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L2.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L1.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L2.bmp"

                        Case "8"   '' LGLGGL RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L1.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L2.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L2.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L1.bmp"

                        Case "9"   '' LGGLGL RRRRRR
                            strBarName(1) = strBarCodePath & strTmpCode(1) & "_L1.bmp"
                            strBarName(2) = strBarCodePath & strTmpCode(2) & "_L2.bmp"
                            strBarName(3) = strBarCodePath & strTmpCode(3) & "_L2.bmp"
                            strBarName(4) = strBarCodePath & strTmpCode(4) & "_L1.bmp"
                            strBarName(5) = strBarCodePath & strTmpCode(5) & "_L2.bmp"
                            strBarName(6) = strBarCodePath & strTmpCode(6) & "_L1.bmp"

                    End Select

                    strBarName(7) = strBarCodePath & "CB.bmp"

                    ' Indexes 8–13 take strTmpCode(7) through strTmpCode(12), so the computed
                    ' check digit becomes the last right-hand image.
                    For iLoop1 = 8 To 13
                        strBarName(iLoop1) = strBarCodePath & strTmpCode(iLoop1 - 1) & "_R.bmp"
                    Next

                    strBarName(14) = strBarCodePath & "RB.bmp"

                    ' The computed digit overwrites lblCD, even if SetTextBox already filled it.
                    lblCD.Text = strTmpCode(12)

                    ' The first box starts 30 twips in. Each later box is placed at the previous
                    ' box's Left plus Width, so these assignments must run in this order.
                    _Image1_0.Left = VB6.TwipsToPixelsX(30)
                    ' FromFile throws if an image file is missing under strBarCodePath. Boxes
                    ' loaded before that keep their new images, and the message from the Catch is
                    ' shown.
                    _Image1_0.Image = System.Drawing.Image.FromFile(strBarName(0))
                    _Image1_1.Image = System.Drawing.Image.FromFile(strBarName(1))
                    _Image1_2.Image = System.Drawing.Image.FromFile(strBarName(2))
                    _Image1_3.Image = System.Drawing.Image.FromFile(strBarName(3))
                    _Image1_4.Image = System.Drawing.Image.FromFile(strBarName(4))
                    _Image1_5.Image = System.Drawing.Image.FromFile(strBarName(5))
                    _Image1_6.Image = System.Drawing.Image.FromFile(strBarName(6))
                    _Image1_7.Image = System.Drawing.Image.FromFile(strBarName(7))
                    _Image1_8.Image = System.Drawing.Image.FromFile(strBarName(8))
                    _Image1_9.Image = System.Drawing.Image.FromFile(strBarName(9))
                    _Image1_10.Image = System.Drawing.Image.FromFile(strBarName(10))
                    _Image1_11.Image = System.Drawing.Image.FromFile(strBarName(11))
                    _Image1_12.Image = System.Drawing.Image.FromFile(strBarName(12))
                    _Image1_13.Image = System.Drawing.Image.FromFile(strBarName(13))
                    _Image1_14.Image = System.Drawing.Image.FromFile(strBarName(14))
                    _Image1_1.Left = _Image1_0.Left + _Image1_0.Width
                    _Image1_2.Left = _Image1_1.Left + _Image1_1.Width
                    _Image1_3.Left = _Image1_2.Left + _Image1_2.Width
                    _Image1_4.Left = _Image1_3.Left + _Image1_3.Width
                    _Image1_5.Left = _Image1_4.Left + _Image1_4.Width
                    _Image1_6.Left = _Image1_5.Left + _Image1_5.Width
                    _Image1_7.Left = _Image1_6.Left + _Image1_6.Width
                    _Image1_8.Left = _Image1_7.Left + _Image1_7.Width
                    _Image1_9.Left = _Image1_8.Left + _Image1_8.Width
                    _Image1_10.Left = _Image1_9.Left + _Image1_9.Width
                    _Image1_11.Left = _Image1_10.Left + _Image1_10.Width
                    _Image1_12.Left = _Image1_11.Left + _Image1_11.Width
                    _Image1_13.Left = _Image1_12.Left + _Image1_12.Width
                    _Image1_14.Left = _Image1_13.Left + _Image1_13.Width

                ' Seven data digits use eight characters in total: left guard, four left digits,
                ' centre guard, three right digits plus the check digit, and right guard. That is
                ' 11 images.
                Case 7
                    _OptionType_0.Checked = False
                    _OptionType_1.Checked = True
                    strTmp.Value = txtBarCode.Text
                    '''''' Make Digit List ''''''
                    For iLoop1 = 0 To 6
                        strTmpCode(iLoop1) = Mid(strTmp.Value, iLoop1 + 1, 1)
                    Next
                    '''''' Calc Check Digit ''''''
                    iChCount = 0
                    ' The weights are reversed from the 12-digit case: even indexes count three
                    ' times. For 4901234 this gives (4+0+2+4)×3=30 plus 9+1+3=13, which is 43. So
                    ' the check digit is 10−3=7.
                    For iLoop1 = 0 To 6
                        If iLoop1 Mod 2 = 0 Then
                            iChCount = iChCount + CShort(strTmpCode(iLoop1)) * 3
                        Else
                            iChCount = iChCount + CShort(strTmpCode(iLoop1))
                        End If
                    Next
                    If iChCount Mod 10 = 0 Then
                        strTmpCode(7) = "0"
                    Else
                        strTmpCode(7) = CStr(10 - (iChCount Mod 10))
                    End If

                    strBarName(0) = strBarCodePath & "LB.bmp"
                    '''''' Make Filename List ''''''
                    For iLoop1 = 1 To 4
                        ' All four left digits use the _L1 images. There is no parity pattern as
                        ' in the 12-digit case.
                        strBarName(iLoop1) = strBarCodePath & strTmpCode(iLoop1 - 1) & "_L1.bmp"
                    Next

                    strBarName(5) = strBarCodePath & "CB.bmp"

                    For iLoop1 = 6 To 9
                        ' Indexes 6–9 take strTmpCode(4) through strTmpCode(7): the last three
                        ' data digits and then the check digit.
                        strBarName(iLoop1) = strBarCodePath & strTmpCode(iLoop1 - 2) & "_R.bmp"
                    Next

                    strBarName(10) = strBarCodePath & "RB.bmp"

                    lblCD.Text = strTmpCode(7)

                    ' Boxes 11–14 are not loaded in this case, so clearing all 15 first stops a
                    ' previous 12-digit preview from leaving its right-hand images behind. The
                    ' 12-digit case replaces all 15 boxes, so it does not clear first.
                    Call ClearPreview()
                    _Image1_0.Left = VB6.TwipsToPixelsX(30)
                    _Image1_0.Image = System.Drawing.Image.FromFile(strBarName(0))
                    _Image1_1.Image = System.Drawing.Image.FromFile(strBarName(1))
                    _Image1_2.Image = System.Drawing.Image.FromFile(strBarName(2))
                    _Image1_3.Image = System.Drawing.Image.FromFile(strBarName(3))
                    _Image1_4.Image = System.Drawing.Image.FromFile(strBarName(4))
                    _Image1_5.Image = System.Drawing.Image.FromFile(strBarName(5))
                    _Image1_6.Image = System.Drawing.Image.FromFile(strBarName(6))
                    _Image1_7.Image = System.Drawing.Image.FromFile(strBarName(7))
                    _Image1_8.Image = System.Drawing.Image.FromFile(strBarName(8))
                    _Image1_9.Image = System.Drawing.Image.FromFile(strBarName(9))
                    _Image1_10.Image = System.Drawing.Image.FromFile(strBarName(10))
                    _Image1_1.Left = _Image1_0.Left + _Image1_0.Width
                    _Image1_2.Left = _Image1_1.Left + _Image1_1.Width
                    _Image1_3.Left = _Image1_2.Left + _Image1_2.Width
                    _Image1_4.Left = _Image1_3.Left + _Image1_3.Width
                    _Image1_5.Left = _Image1_4.Left + _Image1_4.Width
                    _Image1_6.Left = _Image1_5.Left + _Image1_5.Width
                    _Image1_7.Left = _Image1_6.Left + _Image1_6.Width
                    _Image1_8.Left = _Image1_7.Left + _Image1_7.Width
                    _Image1_9.Left = _Image1_8.Left + _Image1_8.Width
                    _Image1_10.Left = _Image1_9.Left + _Image1_9.Width

                ' An empty or partly typed code of any other length only clears the preview and
                ' leaves lblCD as it was.
                Case Else
                    _OptionType_0.Checked = True
                    _OptionType_1.Checked = False
                    Call ClearPreview()
                    Exit Sub
            End Select
        Catch ex As Exception
            Call MsgBox("エラーが発生しました(PreViewBarCode)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
        End Try
	End Sub
	
	''' <summary>
	''' Uses the same weighting as PreViewBarCode but only returns the digit as a string, without
	''' touching any controls. For example, "490123456789" returns "4" and "4901234" returns "7".
	''' Any other length, or a non-digit that makes CShort fail, returns "". t is ByRef but is never
	''' changed.
	''' </summary>
	Private Function GetCheckDigit(ByRef t As String) As String
        Dim strTmpCode(12) As String
		On Error GoTo GetCheckDigitError
		Dim iLoop1 As Short
		Dim iChCount As Short
		
		Select Case Len(t)
			Case 12
				'''''' Make Digit List ''''''
				strTmpCode(0) = Microsoft.VisualBasic.Left(t, 1)
				For iLoop1 = 1 To 11
                    strTmpCode(iLoop1) = Mid(t, iLoop1 + 1, 1)
                Next
				
				'''''' Calc Check Digit ''''''
				iChCount = 0
				For iLoop1 = 0 To 11
					If iLoop1 Mod 2 = 0 Then
                        ' The largest possible total is 6×9+6×27=216, so the Short sum cannot
                        ' overflow.
                        iChCount = iChCount + CShort(strTmpCode(iLoop1))
                    Else
                        iChCount = iChCount + (CShort(strTmpCode(iLoop1)) * 3)
                    End If
				Next
				If iChCount Mod 10 = 0 Then
					GetCheckDigit = "0"
				Else
					GetCheckDigit = CStr(10 - (iChCount Mod 10))
				End If
				' lngCDCount grows once for each successful 12- or 7-digit calculation. The ""
				' results do not count.
				lngCDCount = lngCDCount + 1
				
			Case 7
				'''''' Make Digit List ''''''
				For iLoop1 = 0 To 6
                    strTmpCode(iLoop1) = Mid(t, iLoop1 + 1, 1)
                Next
				'''''' Calc Check Digit ''''''
				iChCount = 0
				For iLoop1 = 0 To 6
					If iLoop1 Mod 2 = 0 Then
                        iChCount = iChCount + (CShort(strTmpCode(iLoop1)) * 3)
                    Else
                        iChCount = iChCount + CShort(strTmpCode(iLoop1))
                    End If
				Next
				If iChCount Mod 10 = 0 Then
					GetCheckDigit = "0"
				Else
					GetCheckDigit = CStr(10 - (iChCount Mod 10))
				End If
				lngCDCount = lngCDCount + 1
				
			Case Else
				' SetTextBox assigns this result to lblCD, so lengths other than 12 or 7 blank the
				' label.
				GetCheckDigit = ""
				Exit Function
		End Select
		
		Exit Function
GetCheckDigitError: 
		GetCheckDigit = ""
		Err.Clear()
    End Function

    ''' <summary>
    ''' Removes all 15 images and repaints picBarCode with its own BackColor, so no bars stay
    ''' visible. Both PreViewBarCode and ClearTextBox rely on this.
    ''' </summary>
    Private Sub ClearPreview()
        On Error GoTo ClearPreviewError

        _Image1_0.Image = Nothing
        _Image1_1.Image = Nothing
        _Image1_2.Image = Nothing
        _Image1_3.Image = Nothing
        _Image1_4.Image = Nothing
        _Image1_5.Image = Nothing
        _Image1_6.Image = Nothing
        _Image1_7.Image = Nothing
        _Image1_8.Image = Nothing
        _Image1_9.Image = Nothing
        _Image1_10.Image = Nothing
        _Image1_11.Image = Nothing
        _Image1_12.Image = Nothing
        _Image1_13.Image = Nothing
        _Image1_14.Image = Nothing

        Dim g As Graphics
        ' CreateGraphics returns a new Graphics object owned by this method, so it is disposed
        ' right after the Clear call.
        g = picBarCode.CreateGraphics

        g.Clear(picBarCode.BackColor)
        g.Dispose()

        Exit Sub
ClearPreviewError:
        Call MsgBox("エラーが発生しました(ClearPreview)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
        Err.Clear()
    End Sub
	
	''' <summary>
	''' Empties every item field and lblCD and clears the bar preview. It also disables delete, new,
	''' up and down in both their button and menu forms, then puts focus on txt品番. SetTextBox calls
	''' it when the list has no selection.
	''' </summary>
	Private Sub ClearTextBox()
		On Error GoTo ClearTextBoxError
		
		txt品番.Text = ""
		txt商品名.Text = ""
		txt価格.Text = ""
		lbl消費税.Text = ""
		txt本体価格.Text = ""
		txt備考.Text = ""
		txtBarCode.Text = ""
		lblCD.Text = ""
		' The preview has to be cleared separately, because emptying txtBarCode does not remove
		' the loaded images.
		Call ClearPreview()
		cmdDelete.Enabled = False
		mnuDelData.Enabled = False
		cmd新規.Enabled = False 
		mnuNewData.Enabled = False
		cmdUp.Enabled = False
		cmdDown.Enabled = False
		mnuUp.Enabled = False
		mnuDown.Enabled = False
		' Focus can only move to a visible, enabled control. If it cannot, an error goes to the
		' handler below.
		txt品番.Focus()
		
		Exit Sub
ClearTextBoxError: 
		' Besides showing the error, this path also empties strFileName and excelFileName and
		' resets blnChanged and blnBeExcel to False.
		Call MsgBox("エラーが発生しました(ClearTextBox)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "エラー情報")
		strFileName = ""
		excelFileName = ""
		blnChanged = False
		blnBeExcel = False
		Err.Clear()
	End Sub
End Class
