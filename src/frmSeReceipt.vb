' Declares part of a DotNetBar OfficeForm: the WithEvents controls its event handlers bind to,
' public user fields, printer settings, and a Dispose override that releases the designer's
' component container.
Imports System.Drawing.Printing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModCommon.clsCommon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnM_ListPrev As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TxtUser As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtHbKumak As MoneyTextboxX
    Friend WithEvents TxtInKumakCard As MoneyTextboxX
    Friend WithEvents TxtInKumak As MoneyTextboxX
    Friend WithEvents txtBigo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnMessageClear As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnMessageSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtAccKumak As MoneyTextboxX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Bar As System.Windows.Forms.ProgressBar
    Friend WithEvents chkNotDaySum As DevExpress.XtraEditors.CheckEdit

    Public UserName As String
    Public mUsrR As userRecord

    ''' <summary>
    ''' Holds printer settings for the form's printing; as a reference field it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private printsetting As PrinterSettings

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not from a
            ' finalizer, and components stays Nothing when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
