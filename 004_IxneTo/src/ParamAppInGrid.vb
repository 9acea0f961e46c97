''' <summary>
''' Holds a grid cell position, an hour and minute selection, and a day.
''' </summary>
Public Class ParamAppInGrid
    Friend columnIndex As Integer
    Friend rowIndex As Integer
    Friend oraSel As Integer
    Friend minSel As Integer
    Friend Day As DateTime

End Class
