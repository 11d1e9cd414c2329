Imports System.Windows.Forms

''' <summary>
''' テキストボックス
''' The text box of the input windows.
''' </summary>
Public Class CustomTextBox
    Inherits TextBox

    ''' <summary>
    ''' 自動サイズ調整
    ''' Set by the designers only (always False); the text box keeps the size the designer gives it.
    ''' </summary>
    Public Property ConAutoSize As Boolean

End Class
