' Stand-in for the DevExpress XtraEditors and Utils controls that FrmOptions uses, built on the
' matching Windows Forms controls with only the members the form calls. Skin, look-and-feel,
' appearance and label settings are only kept.

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Center
    End Enum

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Private Shared ReadOnly Shown As New ToolTip

        Public ReadOnly Property Items As New List(Of ToolTipItem)

        ''' <summary>Shows the items as the control's tool tip, a line each; a separator is an empty line.</summary>
        Friend Sub ShowOn(control As Control)
            ' A real DevExpress super tip draws titles, separators and indents as formatted rows.
            ' This stub ignores LeftIndent and the item kinds and shows plain text through one
            ' ToolTip shared by all controls.
            Shown.SetToolTip(control, String.Join(Environment.NewLine, Items.Select(Function(item) item.Text)))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class LookAndFeelSettings
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An editor's Properties: settings that pass through to the editor or are kept.</summary>
    Public MustInherit Class EditorProperties(Of TEditor As Control)
        Implements ISupportInitialize

        Friend Editor As TEditor

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Property StyleController As StyleController
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public ReadOnly Property Properties As New CheckEditProperties With {.Editor = Me}
        Public Property StyleController As StyleController

        Public WriteOnly Property SuperTip As Utils.SuperToolTip
            Set(value As Utils.SuperToolTip)
                value.ShowOn(Me)
            End Set
        End Property

        ''' <summary>The checked state.</summary>
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = CBool(value)
            End Set
        End Property
    End Class

    Public Class CheckEditProperties
        Inherits EditorProperties(Of CheckEdit)

        ''' <summary>The text shown beside the box.</summary>
        Public Property Caption As String
            Get
                Return Editor.Text
            End Get
            Set(value As String)
                Editor.Text = value
            End Set
        End Property
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As New TextEditProperties With {.Editor = Me}
        Public Property StyleController As StyleController

        Public WriteOnly Property SuperTip As Utils.SuperToolTip
            Set(value As Utils.SuperToolTip)
                value.ShowOn(Me)
            End Set
        End Property

        Public Event EditValueChanged As EventHandler

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class TextEditProperties
        Inherits EditorProperties(Of TextEdit)

        Public Property [ReadOnly] As Boolean
            Get
                Return Editor.ReadOnly
            End Get
            Set(value As Boolean)
                Editor.ReadOnly = value
            End Set
        End Property
    End Class

    ''' <summary>A row of radio buttons, one per item; EditValue is the value of the checked one.</summary>
    Public Class RadioGroup
        Inherits FlowLayoutPanel

        Private _editValue As Object

        Public ReadOnly Property Properties As New RadioGroupProperties With {.Editor = Me}
        Public Property StyleController As StyleController

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = value
                For Each button As RadioButton In Controls
                    button.Checked = Equals(button.Tag, value)
                Next
            End Set
        End Property

        Friend Sub AddItem(item As Controls.RadioGroupItem)
            Dim button As New RadioButton With {.Text = item.Description, .Tag = item.Value, .AutoSize = True,
                .Checked = Equals(item.Value, _editValue)}
            AddHandler button.CheckedChanged, Sub() If button.Checked Then _editValue = button.Tag
            Controls.Add(button)
        End Sub
    End Class

    Public Class RadioGroupProperties
        Inherits EditorProperties(Of RadioGroup)

        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public ReadOnly Property Items As New RadioGroupItemCollection(Me)
    End Class

    Public Class RadioGroupItemCollection
        Private ReadOnly _properties As RadioGroupProperties

        Friend Sub New(properties As RadioGroupProperties)
            _properties = properties
        End Sub

        Public Sub AddRange(items As Controls.RadioGroupItem())
            For Each item In items
                _properties.Editor.AddItem(item)
            Next
        End Sub
    End Class

    Public Class TrackBarControl
        Inherits TrackBar

        Public ReadOnly Property Properties As New TrackBarProperties With {.Editor = Me}
        Public Property StyleController As StyleController

        Public WriteOnly Property SuperTip As Utils.SuperToolTip
            Set(value As Utils.SuperToolTip)
                value.ShowOn(Me)
            End Set
        End Property

        ''' <summary>The position, kept within Properties.Minimum and Maximum.</summary>
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CInt(value)
            End Set
        End Property
    End Class

    Public Class TrackBarProperties
        Inherits EditorProperties(Of TrackBarControl)

        Public ReadOnly Property LabelAppearance As New Utils.AppearanceObject
        Public Property ShowLabels As Boolean
        Public Property ShowValueToolTip As Boolean

        Public Property Minimum As Integer
            Get
                Return Editor.Minimum
            End Get
            Set(value As Integer)
                Editor.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return Editor.Maximum
            End Get
            Set(value As Integer)
                Editor.Maximum = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Class RadioGroupItem
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public ReadOnly Property Value As Object
        Public ReadOnly Property Description As String
    End Class

End Namespace
