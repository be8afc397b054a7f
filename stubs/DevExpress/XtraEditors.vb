' Stand-in for DevExpress XtraEditors (commercial, not available here): only the members this program uses.
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    ''' <summary>A check box whose caption and colour are set through Properties.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of a CheckEdit; they act on the check box itself.</summary>
    Public Class RepositoryItemCheckEdit
        Implements ISupportInitialize

        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
            Appearance = New AppearanceObject(owner)
        End Sub

        Public Property Caption As String
            Get
                Return _owner.Text
            End Get
            Set(value As String)
                _owner.Text = value
            End Set
        End Property

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils

    ''' <summary>Colours of a control; ForeColor is used while Options.UseForeColor is set.</summary>
    Public Class AppearanceObject
        Private ReadOnly _owner As Control
        Private _foreColor As Color

        Friend Sub New(owner As Control)
            _owner = owner
            Options = New AppearanceOptions(Me)
        End Sub

        Public ReadOnly Property Options As AppearanceOptions

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                ' Setting ForeColor here leaves Options.UseForeColor as it was, so the colour
                ' reaches the owner only when UseForeColor is already true or is set later. In
                ' DevExpress, assigning ForeColor also turns UseForeColor on.
                _foreColor = value
                Apply()
            End Set
        End Property

        Friend Sub Apply()
            If Options.UseForeColor Then _owner.ForeColor = _foreColor
        End Sub
    End Class

    Public Class AppearanceOptions
        Private ReadOnly _appearance As AppearanceObject
        Private _useForeColor As Boolean

        Friend Sub New(appearance As AppearanceObject)
            _appearance = appearance
        End Sub

        Public Property UseForeColor As Boolean
            Get
                Return _useForeColor
            End Get
            Set(value As Boolean)
                ' Setting UseForeColor to false here applies nothing, so the owner keeps the
                ' colour it last received. In DevExpress, the control goes back to its default
                ' foreground colour.
                _useForeColor = value
                _appearance.Apply()
            End Set
        End Property
    End Class

End Namespace

' Namespaces that files only import.
Namespace DevExpress.Utils.StateController
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevExpress.XtraReports
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevExpress.XtraReports.UI
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevExpress.XtraPrinting
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevExpress.Data.Filtering.Helpers
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevExpress.XtraEditors.Controls
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
