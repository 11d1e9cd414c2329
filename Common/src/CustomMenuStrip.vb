Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' メニューバーの描画
''' The renderer of the main window's menu bar: the bar is painted plainly in one colour, with no
''' border or line under it, and a selected or pressed CustomToolStripMenuItem in its ActiveColor.
''' </summary>
Public Class CustomMenuStrip
    Inherits ToolStripProfessionalRenderer

    ''' <summary>メニューバーの色</summary>
    Private colBar As Color

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="color">メニューバーの色</param>
    Public Sub New(ByVal color As Color)
        MyBase.New()
        colBar = color
    End Sub

    ''' <summary>
    ''' メニューバーの背景を塗る。ドロップダウンは既定の描画のまま。
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        If TypeOf e.ToolStrip Is ToolStripDropDown Then
            MyBase.OnRenderToolStripBackground(e)
            Return
        End If
        Using objBrush As New SolidBrush(colBar)
            e.Graphics.FillRectangle(objBrush, e.AffectedBounds)
        End Using
    End Sub

    ''' <summary>
    ''' メニューバーの枠線（下線）は描かない。ドロップダウンは既定の描画のまま。
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        If TypeOf e.ToolStrip Is ToolStripDropDown Then
            MyBase.OnRenderToolStripBorder(e)
        End If
    End Sub

    ''' <summary>
    ''' 選択中・押下中の項目は ActiveColor で塗る。ActiveColor が無い項目は既定の描画。
    ''' </summary>
    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        Dim objItem As CustomToolStripMenuItem = TryCast(e.Item, CustomToolStripMenuItem)

        If objItem IsNot Nothing AndAlso Not objItem.ActiveColor.IsEmpty _
            AndAlso (objItem.Selected OrElse objItem.Pressed) Then
            Using objBrush As New SolidBrush(objItem.ActiveColor)
                e.Graphics.FillRectangle(objBrush, New Rectangle(Point.Empty, e.Item.Size))
            End Using
        Else
            MyBase.OnRenderMenuItemBackground(e)
        End If
    End Sub

End Class
