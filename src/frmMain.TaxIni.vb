' Stores the consumption tax rate kept in curTax in an ini file at strTaxIniPath and reads it
' back, writing a new file with curDefaultTax when none exists yet. GetTaxIni checks for the file,
' calls MakeTaxIni if it is absent, then parses the stored value into curTax; SetTaxIni writes
' curTax back through SetIniFile. Each routine catches its own exceptions and reports them in a
' message box instead of passing them to the caller.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents FrameBarCode As System.Windows.Forms.GroupBox
    Public WithEvents picBarCode As System.Windows.Forms.Panel
    Public WithEvents _Image1_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_3 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_4 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_5 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_6 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_7 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_8 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_9 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_10 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_11 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_12 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_13 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_14 As System.Windows.Forms.PictureBox
    Public WithEvents _OptionType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionType_0 As System.Windows.Forms.RadioButton
    Public WithEvents txt備考 As System.Windows.Forms.TextBox
    Public WithEvents cmdCalc As System.Windows.Forms.Button
    Public WithEvents cmdPutGrid As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmd新規 As System.Windows.Forms.Button
    Public WithEvents txt本体価格 As System.Windows.Forms.TextBox
    Public WithEvents txt品番 As System.Windows.Forms.TextBox
    Public WithEvents txt商品名 As System.Windows.Forms.TextBox
    Public WithEvents txt価格 As System.Windows.Forms.TextBox
    Public WithEvents txtBarCode As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblCD As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents lbl消費税 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents ComboBoxTax As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' 消費税の設定を保存する
    ''' </summary>
    Private Sub SetTaxIni()

        Try
            Dim stResult As Integer
            ' Writes the current in-memory rate under the key Tax, so curTax must already hold the
            ' value to keep.
            stResult = SetIniFile(strTaxIniPath, strFileName, "Tax", curTax)
        Catch ex As Exception
            ' Inside a Catch block, Err.Number and Err.Description are filled from the caught
            ' exception.
            MsgBox("エラーが発生しました(SetTaxIni)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try

    End Sub

    ''' <summary>
    ''' 消費税の設定を取得する
    ''' </summary>
    Private Sub GetTaxIni()

        ' Dir returns an empty string when no file matches the path, so a missing file is created
        ' first and the read below then finds the default value. This call is outside the Try, but
        ' MakeTaxIni handles its own errors.
        If Dir(strTaxIniPath) = "" Then
            Call MakeTaxIni()
        End If

        Try

            Dim strIniTax As String
            strIniTax = GetIniFile(strTaxIniPath, strFileName, "Tax")
            ' For example, a stored value of "8" sets curTax to 8, while an empty or non-numeric
            ' value falls back to curDefaultTax.
            If IsNumeric(strIniTax) = True Then
                curTax = CDec(strIniTax)
            Else
                curTax = curDefaultTax
            End If

        Catch ex As Exception
            ' When an exception lands here, curTax keeps whatever value it held before the call.
            MsgBox("エラーが発生しました(GetTaxIni)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try

    End Sub

    ''' <summary>
    ''' 消費税のiniファイルを初期化する
    ''' </summary>
    Private Sub MakeTaxIni()

        Try
            ' The upper bound 1 gives two elements, matching the loop bounds below.
            Dim iniData(1) As String, iniFileNo As Short, I As Integer
            iniData(0) = "[Default]"
            iniData(1) = "Tax=" & curDefaultTax

            ' FreeFile returns a file number not already in use, so this handle cannot clash with
            ' other open files.
            iniFileNo = FreeFile()
            ' Output mode creates the file, or truncates it if it already exists, so the two lines
            ' written below become its whole content.
            FileOpen(iniFileNo, strTaxIniPath, OpenMode.Output)
            For I = 0 To 1
                PrintLine(iniFileNo, iniData(I))
            Next I
            FileClose(iniFileNo)
        Catch ex As Exception
            MsgBox("エラーが発生しました(MakeTaxIni)" & vbCrLf & "エラー番号: " & Str(Err.Number) & vbCrLf & "内容: " & Err.Description, MsgBoxStyle.Critical, "エラー情報")
        End Try

    End Sub

End Class
