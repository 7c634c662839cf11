' Stand-ins for the DevExpress WinForms controls, which no registry here serves. Each is the
' matching Windows Forms control underneath, with only the members that the program uses.
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' A value that is not an Image, such as a byte array, shows nothing in this stub, whereas
    ''' DevExpress PictureEdit also takes the bytes of an image as its edit value.
    ''' </summary>
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        ' Mono leaves out the text of a button shorter than its line and margins, so it is drawn here.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Height < Font.Height + 10 Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit

        Public Sub New()
            Properties = New Repository.RepositoryItemTextEdit(Me)
        End Sub

        ' A RegEx mask lets a typed character in only when the text it gives still matches the mask.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' A character is let in only when the whole text it gives already matches the
            ' expression, so text that is only the start of a match is refused, such as the first
            ' digit under a mask needing two; DevExpress RegEx masks accept such incomplete text
            ' while the user types.
            If Properties.Mask.MaskType = Mask.MaskType.RegEx AndAlso Not Char.IsControl(e.KeyChar) Then
                Dim typed As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
                If Not Regex.IsMatch(typed, "^(?:" & Properties.Mask.EditMask & ")$") Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Property Properties As Repository.RepositoryItemPictureEdit

        Public Sub New()
            Properties = New Repository.RepositoryItemPictureEdit(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                Image = TryCast(value, Image)
            End Set
        End Property
    End Class

    ' Colours and font that show on the control the appearance belongs to.
    Public Class AppearanceObject
        Private ReadOnly target As Control
        ''' <summary>
        ''' This stub only stores the Use flags, and the colours and font it is given apply at once;
        ''' in DevExpress these flags decide whether the appearance's values are used.
        ''' </summary>
        Public ReadOnly Property Options As New AppearanceOptions

        Public Sub New(target As Control)
            Me.target = target
        End Sub

        Public Property BackColor As Color
            Get
                Return target.BackColor
            End Get
            Set(value As Color)
                target.BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return target.ForeColor
            End Get
            Set(value As Color)
                target.ForeColor = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return target.Font
            End Get
            Set(value As Font)
                target.Font = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemTextEdit
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Mask As New Mask.MaskProperties

        Public Sub New(owner As Control)
            Appearance = New AppearanceObject(owner)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItemTextEdit
        Private ReadOnly owner As PictureBox

        Public Sub New(owner As PictureBox)
            MyBase.New(owner)
            Me.owner = owner
        End Sub

        Public WriteOnly Property BorderStyle As Controls.BorderStyles
            Set(value As Controls.BorderStyles)
                owner.BorderStyle = If(value = Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        RegEx
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum
End Namespace

Namespace DevExpress.XtraWaitForm
    ' A panel with a caption over its description.
    Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly caption As New Label With {.Dock = DockStyle.Top, .Text = "Please Wait", .Height = 24}
        Private ReadOnly descriptionLabel As New Label With {.Dock = DockStyle.Fill}
        Public ReadOnly Property Appearance As DevExpress.XtraEditors.AppearanceObject
        Public ReadOnly Property AppearanceCaption As DevExpress.XtraEditors.AppearanceObject
        Public ReadOnly Property AppearanceDescription As DevExpress.XtraEditors.AppearanceObject

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(descriptionLabel)
            Controls.Add(caption)
            Appearance = New DevExpress.XtraEditors.AppearanceObject(Me)
            AppearanceCaption = New DevExpress.XtraEditors.AppearanceObject(caption)
            AppearanceDescription = New DevExpress.XtraEditors.AppearanceObject(descriptionLabel)
        End Sub

        Public Property Description As String
            Get
                Return descriptionLabel.Text
            End Get
            Set(value As String)
                descriptionLabel.Text = value
            End Set
        End Property
    End Class
End Namespace
