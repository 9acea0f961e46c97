Imports System.Data.SqlServerCe
Imports SourceGrid
Imports SourceGrid.Cells.Views

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GestioneTurni
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

End Class
