Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' メニュー項目
''' A menu item of the main window's menu bar.
''' </summary>
Public Class CustomToolStripMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>
    ''' 選択時の背景色
    ''' The colour CustomMenuStrip paints the item with while it is selected or pressed.
    ''' Color.Empty keeps the renderer's usual highlight.
    ''' </summary>
    Public Property ActiveColor As Color

End Class
