' Stand-in for GrapeCity InputMan cell types for Spread (GrapeCity.Win.Spread.InputMan.CellType): the text-box cell type that
' frmSeReceipt's Designer sets on a grid column. The grid edits it as a plain text cell; the shortcut keys are kept but not used.

Namespace GrapeCity.Win.Spread.InputMan.CellType

    ''' <summary>A text cell type; when Multiline the grid wraps its text (painting and preferred row height).</summary>
    Public Class GcTextBoxCellType
        Inherits Global.FarPoint.Win.Spread.CellType.BaseCellType

        Public Property BackgroundImage As Global.FarPoint.Win.Picture
        Public Property ClearCollection As Boolean
        Public Property Multiline As Boolean
        Public ReadOnly Property ShortcutKeys As New List(Of ShortcutDictionaryEntry)

        Friend Overrides ReadOnly Property WrapText As Boolean
            Get
                Return Multiline
            End Get
        End Property
    End Class

    ''' <summary>A key and the name of the editor action it runs.</summary>
    Public Class ShortcutDictionaryEntry
        Public Sub New(key As Keys, action As String)
            Me.Key = key
            Me.Action = action
        End Sub

        Public ReadOnly Property Key As Keys
        Public ReadOnly Property Action As String
    End Class

End Namespace
