' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library), which no
' package registry serves. It holds only the members that the program calls.
Imports System.ComponentModel
Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Enum FormShowConstants As Short
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            ' As in VB6, a numeric string takes a numeric style as the number it holds.
            If Style <> "" AndAlso TypeOf Expression Is String AndAlso IsNumeric(Expression) Then Expression = CDbl(Expression)
            Return Strings.Format(Expression, Style)
        End Function

        ' Twips are 1/1440 inch: 15 a pixel at 96 dots an inch.
        Public Function TwipsPerPixelX() As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return 1440.0F / g.DpiX
            End Using
        End Function

        Public Function TwipsPerPixelY() As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return 1440.0F / g.DpiY
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = FormShowConstants.Modeless, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = FormShowConstants.Modal Then
                Form.ShowDialog(OwnerForm)
            Else
                Form.Show(OwnerForm)
            End If
        End Sub

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Italic, Italic)
        End Function

        Private Function ChangeStyle(ByVal CurrentFont As Font, ByVal Flag As FontStyle, ByVal IsOn As Boolean) As Font
            Dim style As FontStyle = If(IsOn, CurrentFont.Style Or Flag, CurrentFont.Style And Not Flag)
            Return New Font(CurrentFont, style)
        End Function

    End Module

    ''' <summary>A string that always holds exactly its length: padded with spaces or cut.</summary>
    Public Class FixedLengthString
        Private ReadOnly length As Integer
        Private text As String

        Public Sub New(ByVal MaxChars As Integer)
            length = MaxChars
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return text
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                text = If(v.Length >= length, v.Substring(0, length), v.PadRight(length))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class

    ''' <summary>VB6's control array: controls of one kind under a Short index, whose events it
    ''' raises with the control as sender.</summary>
    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly items As New Dictionary(Of Short, T)

        Public Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            items(Index) = o
            HookUpEvents(o)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            For Each pair As KeyValuePair(Of Short, T) In items
                If pair.Value Is o Then Return pair.Key
            Next
            Throw New ArgumentException("The control is not in this array.")
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return items(Index)
            End Get
        End Property

        Protected MustOverride Sub HookUpEvents(ByVal o As T)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)
        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As PictureBox)
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Label)
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray(Of RadioButton)
        Public Event CheckedChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As RadioButton)
            AddHandler o.CheckedChanged, Sub(sender, e) RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

End Namespace
