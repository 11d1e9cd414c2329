''' <summary>
''' スプレッド
''' The grid of the main window, the ingredient window and the system window. It is the Spread
''' control itself: CommonLanguageManager finds the grids of a form by this type.
''' </summary>
Public Class CustomSpread
    Inherits FarPoint.Win.Spread.FpSpread

End Class
