' Stand-in for the DevExpress controls the screens use: XtraEditors.CheckEdit (a CheckBox) and Utils.Layout.StackPanel (a FlowLayoutPanel).
Imports System.ComponentModel

Namespace DevExpress.Utils
  Public Class AppearanceOptions
    Public UseForeColor As Boolean
  End Class
  Public Class AppearanceObject
    Public ForeColor As Color
    Public ReadOnly Options As New AppearanceOptions
  End Class
End Namespace

Namespace DevExpress.Utils.Layout
  ''' <summary>Lays its controls out in one left-to-right row.</summary>
  Public Class StackPanel
    Inherits FlowLayoutPanel
    Implements ISupportInitialize
    Public Sub New()
      WrapContents = False
    End Sub
    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
  End Class
End Namespace

Namespace DevExpress.XtraEditors
  ''' <summary>A CheckBox; Properties.Caption is its text.</summary>
  Public Class CheckEdit
    Inherits CheckBox
    Public ReadOnly Property Properties As CheckEditProperties
    Public Sub New()
      Properties = New CheckEditProperties(Me)
    End Sub
  End Class

  ''' <summary>CheckEdit.Properties; the appearance takes effect at EndInit.</summary>
  Public Class CheckEditProperties
    Implements ISupportInitialize
    Private ReadOnly _owner As CheckEdit
    Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    Friend Sub New(owner As CheckEdit)
      _owner = owner
    End Sub
    Public Property Caption As String
      Get
        Return _owner.Text
      End Get
      Set(value As String)
        _owner.Text = value
      End Set
    End Property
    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
      If Appearance.Options.UseForeColor Then _owner.ForeColor = Appearance.ForeColor
    End Sub
  End Class
End Namespace
