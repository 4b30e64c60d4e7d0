' Stand-in for the DevExpress WinForms controls (XtraEditors, XtraTab, LookAndFeel, Utils, Data) that the
' program's forms use: each type sits on the System.Windows.Forms control it resembles and holds only the
' members the program calls; members that change only the look keep their value and do nothing else.

Namespace DevExpress.Utils

    ''' <summary>
    ''' Editors here are plain WinForms controls whose Appearance and Properties objects keep a
    ''' reference back to the control, so colour, font, caption, check style, border and scroll-bar
    ''' settings are written straight onto the control itself. CheckEdit does radio groups on its
    ''' own: the Radio check style turns AutoCheck off, a click or Select checks the box, and
    ''' checking it clears every sibling CheckEdit in the same parent that also has the Radio style
    ''' and the same RadioGroupIndex. TextEdit and MemoEdit share one settings field, which MemoEdit
    ''' replaces with its memo settings after the TextEdit constructor has run. FormatInfo calls its
    ''' Changed delegate, if one is set, after each FormatString change.
    ''' </summary>
    Public Enum HorzAlignment
        [Default]
        Center
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum FormatType
        None
        Numeric
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Colours and font of a control; set on a control, they are given to that control.</summary>
    Public Class AppearanceObject
        Private ReadOnly _owner As Control
        Private _backColor, _foreColor As Color
        Private _font As Font

        Public Sub New(Optional ByVal owner As Control = Nothing)
            _owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property GradientMode As Drawing2D.LinearGradientMode

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                ' Controls that draw no transparent background (a form, a text box) keep their own.
                If _owner IsNot Nothing Then
                    Try
                        _owner.BackColor = value
                    Catch ex As ArgumentException
                    End Try
                End If
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                If _owner IsNot Nothing Then _owner.ForeColor = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                If _owner IsNot Nothing Then _owner.Font = value
            End Set
        End Property
    End Class

    ''' <summary>Display format of a grid column.</summary>
    Public Class FormatInfo
        Friend Changed As Action
        Private _formatString As String = ""

        Public Property FormatType As FormatType

        Public Property FormatString As String
            Get
                Return _formatString
            End Get
            Set(ByVal value As String)
                _formatString = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum UnboundColumnType
        Bound
        [Decimal]
        [String]
        [Boolean]
    End Enum

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Skin
        Flat
    End Enum

    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property Style As LookAndFeelStyle
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class DefaultLookAndFeel
        Inherits ComponentModel.Component
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum CheckStyles
        Standard
        Radio
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
    End Enum

    ''' <summary>Raised before an editor takes a new value; Cancel keeps the old one.</summary>
    Public Class ChangingEventArgs
        Inherits ComponentModel.CancelEventArgs

        Public Sub New(ByVal newValue As Object)
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(ByVal sender As Object, ByVal e As ChangingEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        Numeric
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an editor: the Properties of a control, or an editor shown in a grid column.</summary>
    Public Class RepositoryItem
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize

        Public Sub New(Optional ByVal owner As Control = Nothing)
            Appearance = New Utils.AppearanceObject(owner)
        End Sub

        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As Utils.AppearanceObject

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so each setting takes effect as soon as
        ''' it is set, whereas DevExpress holds back updates between the two calls.
        ''' </summary>
        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private ReadOnly _owner As CheckEdit
        Private _caption As String = ""
        Private _checkStyle As Controls.CheckStyles

        Public Sub New()
            MyBase.New()
        End Sub

        Friend Sub New(ByVal owner As CheckEdit)
            MyBase.New(owner)
            _owner = owner
        End Sub

        ''' <summary>Raised when the user clicks the box, before the value changes.</summary>
        Public Event EditValueChanging As Controls.ChangingEventHandler
        Public Event MouseUp As MouseEventHandler

        Public Property RadioGroupIndex As Integer = -1

        Public Property Caption As String
            Get
                Return If(_owner Is Nothing, _caption, _owner.Text)
            End Get
            Set(ByVal value As String)
                _caption = value
                If _owner IsNot Nothing Then _owner.Text = value
            End Set
        End Property

        ''' <summary>Radio: a click only checks the box, and unchecks the boxes of its group.</summary>
        Public Property CheckStyle As Controls.CheckStyles
            Get
                Return _checkStyle
            End Get
            Set(ByVal value As Controls.CheckStyles)
                _checkStyle = value
                If _owner IsNot Nothing Then _owner.AutoCheck = (value <> Controls.CheckStyles.Radio)
            End Set
        End Property

        Friend Sub RaiseEditValueChanging(ByVal sender As Object, ByVal e As Controls.ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub

        Friend Sub RaiseMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public ReadOnly Property Mask As New Mask.MaskProperties
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private ReadOnly _owner As TextBox

        Friend Sub New(ByVal owner As TextBox)
            MyBase.New(owner)
            _owner = owner
        End Sub

        Public Property ScrollBars As ScrollBars
            Get
                Return _owner.ScrollBars
            End Get
            Set(ByVal value As ScrollBars)
                _owner.ScrollBars = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        ' The designer's font scaling is kept aside, so that the controls stay where the designer puts them
        ' whatever this machine's font measures.
        Public Shadows Property AutoScaleBaseSize As Size
        Public Shadows Property AutoScaleDimensions As SizeF
        Public Shadows Property AutoScaleMode As AutoScaleMode
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function

        ''' <summary>
        ''' The look-and-feel argument is ignored and the standard Windows message box is shown,
        ''' unlike DevExpress, which draws its own skinned dialog in that look and feel.
        ''' </summary>
        Public Shared Function Show(ByVal lookAndFeel As LookAndFeel.DefaultLookAndFeel, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class LabelControl
        Inherits Label

        Private Shared ReadOnly Tips As New ToolTip
        Private _autoSizeMode As LabelAutoSizeMode
        Private _toolTip As String = ""

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
            AutoSize = True
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public Property LineVisible As Boolean

        ''' <summary>Default and Horizontal fit the label to its text; None and Vertical keep the designer's size.</summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(ByVal value As String)
                _toolTip = value
                Tips.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New Repository.RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemCheckEdit

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = (value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CBool(value))
            End Set
        End Property

        Private ReadOnly Property IsRadio As Boolean
            Get
                Return Properties.CheckStyle = Global.DevExpress.XtraEditors.Controls.CheckStyles.Radio
            End Get
        End Property

        ''' <summary>Selecting a radio box chooses it.</summary>
        Public Shadows Sub [Select]()
            If IsRadio Then Checked = True
            MyBase.Select()
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If IsRadio Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If IsRadio AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim other = TryCast(c, CheckEdit)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.IsRadio _
                        AndAlso other.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then
                        other.Checked = False
                    End If
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Friend _properties As Repository.RepositoryItemTextEdit

        Public Sub New()
            _properties = New Repository.RepositoryItemTextEdit(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Private ReadOnly Property NumericValue As Decimal?
            Get
                Dim d As Decimal
                If _properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso Decimal.TryParse(MyBase.Text, d) Then Return d
                Return Nothing
            End Get
        End Property

        ''' <summary>With a numeric mask shown as display format, the text is the value written with the mask.</summary>
        Public Overrides Property Text As String
            Get
                Dim d = NumericValue
                If d.HasValue AndAlso _properties.Mask.UseMaskAsDisplayFormat Then Return d.Value.ToString(_properties.Mask.EditMask)
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        ''' <summary>The number under a numeric mask, else the text.</summary>
        Public Property EditValue As Object
            Get
                Dim d = NumericValue
                If d.HasValue Then Return d.Value
                Return MyBase.Text
            End Get
            Set(ByVal value As Object)
                MyBase.Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            _properties = New Repository.RepositoryItemMemoEdit(Me)
        End Sub

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemMemoEdit
            Get
                Return DirectCast(_properties, Repository.RepositoryItemMemoEdit)
            End Get
        End Property

        Public Property ShowToolTips As Boolean = True
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ComponentModel.ISupportInitialize

        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ComponentModel.ISupportInitialize

        Private _borderStyle As Controls.BorderStyles

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject

        Public Shadows Property BorderStyle As Controls.BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As Controls.BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = Global.DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ComponentModel.ISupportInitialize

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public Property BorderStyle As Controls.BorderStyles

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar

        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub

        Public ReadOnly Property Properties As New Repository.RepositoryItem
        Public Property EditValue As Object
    End Class

    Public Class XtraScrollableControl
        Inherits Panel

        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
            AutoScroll = True
        End Sub

        Public ReadOnly Property Appearance As Utils.AppearanceObject
    End Class

End Namespace

Namespace DevExpress.XtraTab

    Public Class XtraTabControl
        Inherits TabControl
        Implements ComponentModel.ISupportInitialize

        Private _pendingPage As XtraTabPage

        ''' <summary>A page chosen before it is added is selected when it is added.</summary>
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If TabPages.Contains(value) Then SelectedTab = value Else _pendingPage = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is _pendingPage Then
                _pendingPage = Nothing
                SelectedTab = DirectCast(e.Control, TabPage)
            End If
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage
    End Class

End Namespace
