' Declares the controls of a DotNetBar OfficeForm: labels, check boxes, buttons, ribbon-style
' button items, panels, a masked text box and a FarPoint Spread grid. Every control field is
' declared WithEvents, so handler methods can attach to it through Handles clauses. The
' constructor runs InitializeComponent, and Dispose releases the component container before the
' base form's cleanup.
Imports FarPoint.Win.Spread
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' When disposing is False, the container is left untouched; the Nothing check covers a
            ' form that has no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents optWe As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optIb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdPlusCash As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPlusCashYong As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPlusCard As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprSn As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSn_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtNumber As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkCardManual As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnOnlyChPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents 화면저장 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents 화면초기화 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' A Boolean field starts as False until something assigns it.
    ''' </summary>
    Dim dmdChange As Boolean
    Dim FormLoadChk As Boolean = False

    ''' <summary>
    ''' The control fields above stay Nothing until they are assigned; the constructor's only step
    ''' is InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
