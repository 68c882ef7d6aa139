' Holds the designer half of a DotNetBar office form. It declares text boxes and labels whose
' events the class can handle, and three form-level fields. Disposal releases the designer's
' component container before the base form. The constructor must call InitializeComponent before
' any control is used.
Imports pelnodexCalculateStructure.cCalculateStructure
Imports pelnodexDrawPrint.cPrintSuHoMan
Imports PelnodexGlobal.modGlobal
Imports pelnodexModCommon.cModCommon
Imports pelnodexModComSpread.cModComSpread
Imports pelnodexVarSetup.clsVarSetup

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base disposal sits in Finally, so it still runs if disposing the container throws.
        Try
            ' Components are released only on explicit disposal, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtCashKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCardKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtMisuKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblKey As DevComponents.DotNetBar.LabelX

    Dim Suname As String
    Dim tChongKumak As Double
    Dim skR As New snKumakRecord

    ''' <summary>
    ''' The field initializers, including the new skR record, run before InitializeComponent creates
    ''' the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
