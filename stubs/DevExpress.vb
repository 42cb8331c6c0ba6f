' Stand-in for the DevExpress WinForms controls that the updater's forms use. It is not the
' vendor's library: each control derives from the framework's own control and carries only the
' members the forms call or set. Appearance and look-and-feel settings are accepted and kept,
' nothing more; the behaviour the forms rely on (EditValue, ButtonClick, PageVisible, ...) is real.
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [Default]
    End Enum
    Public Enum HorzAlignment
        [Default]
    End Enum
    Public Enum VertAlignment
        [Default]
    End Enum
    Public Enum Trimming
        [Default]
    End Enum
    Public Enum WordWrap
        [Default]
    End Enum
    Public Enum HKeyPrefix
        [Default]
    End Enum
    Public Enum ToolTipIconType
        None
        Information
    End Enum
    Public Enum GroupElementLocation
        [Default]
        BeforeText
    End Enum
    Public Enum Locations
        [Default]
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property Trimming As Trimming
        Public Property WordWrap As WordWrap
        Public Property HotkeyPrefix As HKeyPrefix
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
    End Class

    Public Class AppearanceObject
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property Font As Font
        Public Property ImageAlign As ContentAlignment
        Public ReadOnly Property TextOptions As New TextOptions
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public Sub New(key As Keys)
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
    End Class
End Namespace

Namespace DevExpress.Office
    Public Enum DocumentUnit
        Document
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum AutoCompleteType
        [Default]
    End Enum
    Public Enum MaskType
        None
    End Enum

    Public Class MaskProperties
        Public Property AutoComplete As AutoCompleteType
        Public Property MaskType As MaskType
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Enum ExportMode
        [Default]
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        UltraFlat
    End Enum
    Public Enum ButtonPredefines
        Combo
        Redo
    End Enum
    Public Enum CheckStyles
        [Default]
    End Enum
    Public Enum EditValueChangedFiringMode
        [Default]
    End Enum
    Public Enum ResizeMode
        [Default]
    End Enum
    Public Enum ShowDropDown
        SingleClick
    End Enum
    Public Enum StyleIndeterminate
        Unchecked
    End Enum
    Public Enum TextEditStyles
        Standard
    End Enum

    ''' <summary>
    ''' EditorButton keeps none of its arguments, and ButtonEdit always shows one fixed "..."
    ''' button. Buttons added to Properties.Buttons therefore never appear in this stub, unlike
    ''' DevExpress, which draws each button in that collection.
    ''' </summary>
    Public Class EditorButton
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As DevExpress.Utils.KeyShortcut, appearance As DevExpress.Utils.SerializableAppearanceObject, toolTip As String, tag As Object, superTip As Object, enableImageTransparency As Boolean)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    ''' <summary>The items of a ComboBoxEdit: the combo box's own list.</summary>
    Public Class ComboBoxItemCollection
        Private ReadOnly FOwner As ComboBox
        Public Sub New(owner As ComboBox)
            FOwner = owner
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return FOwner.Items.Count
            End Get
        End Property
        Public Sub AddRange(items As IEnumerable)
            For Each item In items
                FOwner.Items.Add(item)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum HighlightStyle
        [Default]
    End Enum
    Public Enum HotTrackSelectMode
        SelectItemOnHotTrack
    End Enum
    Public Enum ImageAlignToText
        None
    End Enum
    Public Enum ImageLocation
        [Default]
        MiddleCenter
    End Enum
    Public Enum LabelAutoSizeMode
        [Default]
    End Enum
    Public Enum LabelLineOrientation
        [Default]
    End Enum
    Public Enum LineLocation
        [Default]
    End Enum

    ''' <summary>The Properties object of an editor: its settings, and the owner they apply to.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Protected ReadOnly Owner As Control
        Public Sub New(owner As Control)
            Me.Owner = owner
        End Sub
        Public Property AccessibleRole As AccessibleRole
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
        Public Property BorderStyle As Controls.BorderStyles
        ''' <summary>
        ''' CharacterCasing is only stored and the owner's typed text is not converted, unlike
        ''' DevExpress, which applies the casing to input.
        ''' </summary>
        Public Property CharacterCasing As CharacterCasing
        Public Property EditValueChangedFiringMode As Controls.EditValueChangedFiringMode
        Public Property ExportMode As Repository.ExportMode
        Public Property TextEditStyle As Controls.TextEditStyles
        ''' <summary>A text box owner hides its text behind this character (a password field).</summary>
        Public Property PasswordChar As Char
            Get
                Return If(TypeOf Owner Is TextBox, DirectCast(Owner, TextBox).PasswordChar, Nothing)
            End Get
            Set(value As Char)
                If TypeOf Owner Is TextBox Then DirectCast(Owner, TextBox).PasswordChar = value
            End Set
        End Property
        ''' <summary>
        ''' ReadOnly is only stored, so the owner stays editable, unlike DevExpress, where a
        ''' read-only editor refuses user edits.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        Public Property ShowTitle As Boolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceFocused As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Mask As New Mask.MaskProperties
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Public Sub New(owner As ComboBox)
            MyBase.New(owner)
            Items = New Controls.ComboBoxItemCollection(owner)
        End Sub
        Public ReadOnly Property Items As Controls.ComboBoxItemCollection
        Public ReadOnly Property AppearanceDropDown As New DevExpress.Utils.AppearanceObject
        Public Property HighlightedItemStyle As HighlightStyle
        Public Property PopupResizeMode As Controls.ResizeMode
        Public Property ShowDropDown As Controls.ShowDropDown
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private FValueChecked As Object = True
        Private FValueUnchecked As Object = False
        Public Sub New(owner As CheckEdit)
            MyBase.New(owner)
        End Sub
        Public Property CheckStyle As Controls.CheckStyles
        Public Property NullStyle As Controls.StyleIndeterminate
        Public Property Caption As String
            Get
                Return Owner.Text
            End Get
            Set(value As String)
                Owner.Text = value
            End Set
        End Property
        ' The edit value may be set before these, so each change checks the box again.
        Public Property ValueChecked As Object
            Get
                Return FValueChecked
            End Get
            Set(value As Object)
                FValueChecked = value
                DirectCast(Owner, CheckEdit).EditValue = DirectCast(Owner, CheckEdit).EditValue
            End Set
        End Property
        Public Property ValueUnchecked As Object
            Get
                Return FValueUnchecked
            End Get
            Set(value As Object)
                FValueUnchecked = value
            End Set
        End Property
    End Class

    ''' <summary>A label that sizes itself to its text.</summary>
    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
        Public Property ImageAlignToText As ImageAlignToText
        Public Property LineLocation As LineLocation
        Public Property LineOrientation As LabelLineOrientation
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Shadows Property BorderStyle As Controls.BorderStyles
        Public Property ContentImageAlignment As ContentAlignment
        Public Property ContentImage As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupElementOptions
        Public Property Location As DevExpress.Utils.GroupElementLocation
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property CaptionImageLocation As DevExpress.Utils.GroupElementLocation
        Public Property CaptionLocation As DevExpress.Utils.Locations
        Public Property ContentImageAlignment As ContentAlignment
        Public ReadOnly Property CaptionImageOptions As New GroupElementOptions
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ProgressBarControl
        Inherits ProgressBar
        Public ReadOnly Property Properties As RepositoryItem
        Public Sub New()
            Properties = New RepositoryItem(Me)
        End Sub
        ''' <summary>The bar's value, kept within Minimum and Maximum.</summary>
        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(value As Integer)
                Me.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property ButtonStyle As Controls.BorderStyles
        Public Shadows Property ImageLocation As ImageLocation
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    ''' <summary>A text box whose EditValue is its text.</summary>
    Public Class TextEdit
        Inherits TextBox
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As RepositoryItem
        Public Sub New()
            Properties = New RepositoryItem(Me)
        End Sub
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
        ''' <summary>
        ''' The getter returns Text, so a number or other object set as EditValue comes back as its
        ''' string, unlike DevExpress, which gives back the object that was assigned.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, String.Empty, value.ToString())
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A text edit with a button at its right that raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As Controls.ButtonPressedEventHandler
        Public Sub New()
            Dim button As New Button With {.Text = "...", .Dock = DockStyle.Right, .Width = 24, .Cursor = Cursors.Default}
            AddHandler button.Click, Sub() RaiseEvent ButtonClick(Me, New Controls.ButtonPressedEventArgs())
            Controls.Add(button)
        End Sub
    End Class

    ''' <summary>A combo box whose EditValue is its text; opening the list raises ButtonClick first.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        Public Event ButtonClick As Controls.ButtonPressedEventHandler
        Public ReadOnly Property Properties As RepositoryItemComboBox
        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
        End Sub
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
        ''' <summary>
        ''' As in TextEdit, EditValue reads back as the combo box's text string, whatever object was
        ''' set, unlike DevExpress, which returns the assigned object.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, String.Empty, value.ToString())
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Private FReopening As Boolean
        Protected Overrides Sub OnDropDown(e As EventArgs)
            Dim before As Integer = Items.Count
            If Not FReopening Then RaiseEvent ButtonClick(Me, New Controls.ButtonPressedEventArgs())
            FReopening = False
            MyBase.OnDropDown(e)
            ' Mono opens the list before this runs: a list that ButtonClick has just filled is opened again.
            If before = 0 AndAlso Items.Count > 0 Then
                FReopening = True
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = True))
            End If
        End Sub
    End Class

    ''' <summary>A check box whose EditValue is Properties.ValueChecked or ValueUnchecked.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Private FEditValue As Object = False
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
        Public Property EditValue As Object
            Get
                Return FEditValue
            End Get
            Set(value As Object)
                FEditValue = value
                Checked = Object.Equals(value, Properties.ValueChecked)
            End Set
        End Property
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            FEditValue = If(Checked, Properties.ValueChecked, Properties.ValueUnchecked)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property HighlightedItemStyle As HighlightStyle
        Public Property HotTrackSelectMode As HotTrackSelectMode
        Public Property SortOrder As SortOrder
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Enum ClosePageButtonShowMode
        [Default]
    End Enum
    Public Enum TabButtonShowMode
        [Default]
    End Enum
    Public Enum TabButtons
        [Default]
    End Enum
    Public Enum TabHeaderLocation
        Top
    End Enum
    Public Enum TabOrientation
        [Default]
        Horizontal
    End Enum
    Public Enum TabPageImagePosition
        Near
    End Enum

    Public Class PageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderActive As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderDisabled As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property PageClient As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class PageImageOptions
        Public Property Image As Image
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property BorderStylePage As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public Property HeaderAutoFill As DevExpress.Utils.DefaultBoolean
        Public Property HeaderButtons As TabButtons
        Public Property HeaderButtonsShowMode As TabButtonShowMode
        Public Property HeaderLocation As TabHeaderLocation
        Public Property HeaderOrientation As TabOrientation
        Public Shadows Property MultiLine As DevExpress.Utils.DefaultBoolean
        Public Property PageImagePosition As TabPageImagePosition
        Public Property ShowHeaderFocus As DevExpress.Utils.DefaultBoolean
        Public Property ShowTabHeader As DevExpress.Utils.DefaultBoolean
        Public Shadows Property ShowToolTips As DevExpress.Utils.DefaultBoolean
        Public Shadows ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                ' A page that is not shown (PageVisible False) is not selected.
                If TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A tab page that PageVisible takes out of its tab control and puts back in place.</summary>
    Public Class XtraTabPage
        Inherits TabPage
        Private FHiddenFrom As TabControl
        Private FHiddenIndex As Integer
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property ShowCloseButton As DevExpress.Utils.DefaultBoolean
        Public Property TooltipIconType As DevExpress.Utils.ToolTipIconType
        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New PageImageOptions
        ''' <summary>
        ''' Hiding removes the page from its control's TabPages, so TabPages.Count and the indexes
        ''' of later pages shift while it is hidden, unlike DevExpress, which keeps a hidden page in
        ''' the collection. For pages A, B, C, hiding B stores index 1 and leaves A, C. Showing B
        ''' again inserts at Min(1, 2) = 1, giving A, B, C.
        ''' </summary>
        Public Property PageVisible As Boolean
            Get
                Return FHiddenFrom Is Nothing
            End Get
            Set(value As Boolean)
                If Not value AndAlso FHiddenFrom Is Nothing AndAlso TypeOf Parent Is TabControl Then
                    FHiddenFrom = DirectCast(Parent, TabControl)
                    FHiddenIndex = FHiddenFrom.TabPages.IndexOf(Me)
                    FHiddenFrom.TabPages.Remove(Me)
                ElseIf value AndAlso FHiddenFrom IsNot Nothing Then
                    FHiddenFrom.TabPages.Insert(Math.Min(FHiddenIndex, FHiddenFrom.TabPages.Count), Me)
                    FHiddenFrom = Nothing
                End If
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Enum DocumentCapability
        [Default]
    End Enum
    Public Enum DragDropMode
        Standard
    End Enum
    Public Enum FieldsHighlightMode
        Auto
    End Enum
    Public Enum RichEditBaseValueSource
        [Default]
    End Enum
    Public Enum RichEditBookmarkVisibility
        Auto
    End Enum
    Public Enum RichEditFormattingMarkVisibility
        Auto
    End Enum
    Public Enum RichEditRulerVisibility
        Auto
    End Enum
    Public Enum RichEditViewType
        PrintLayout
    End Enum

    Public Class BehaviorOptions
        Public Property Copy As DocumentCapability
        Public Property Cut As DocumentCapability
        Public Property Drag As DocumentCapability
        Public Property Drop As DocumentCapability
        Public Property Paste As DocumentCapability
        Public Property ShowPopupMenu As DocumentCapability
        Public Property FontSource As RichEditBaseValueSource
        Public Property ForeColorSource As RichEditBaseValueSource
    End Class

    Public Class NumberingOptions
        Public Property Bulleted As DocumentCapability
        Public Property MultiLevel As DocumentCapability
        Public Property Simple As DocumentCapability
    End Class

    Public Class DocumentCapabilitiesOptions
        Public Property Bookmarks As DocumentCapability
        Public Property CharacterFormatting As DocumentCapability
        Public Property CharacterStyle As DocumentCapability
        Public Property HeadersFooters As DocumentCapability
        Public Property Hyperlinks As DocumentCapability
        Public Property InlinePictures As DocumentCapability
        Public Property ParagraphFormatting As DocumentCapability
        Public Property ParagraphStyle As DocumentCapability
        Public Property ParagraphTabs As DocumentCapability
        Public Property Paragraphs As DocumentCapability
        Public Property Sections As DocumentCapability
        Public Property TabSymbol As DocumentCapability
        Public Property Tables As DocumentCapability
        Public Property Undo As DocumentCapability
        Public ReadOnly Property Numbering As New NumberingOptions
    End Class

    Public Class FormattingMarkOptions
        Public Property HiddenText As RichEditFormattingMarkVisibility
        Public Property ParagraphMark As RichEditFormattingMarkVisibility
        Public Property Space As RichEditFormattingMarkVisibility
        Public Property TabCharacter As RichEditFormattingMarkVisibility
    End Class

    Public Class VisibilityOptions
        Public Property Visibility As Object
        Public Property HighlightMode As FieldsHighlightMode
    End Class

    Public Class RichEditOptions
        Public ReadOnly Property Behavior As New BehaviorOptions
        Public ReadOnly Property Bookmarks As New VisibilityOptions
        Public ReadOnly Property DocumentCapabilities As New DocumentCapabilitiesOptions
        Public ReadOnly Property Fields As New VisibilityOptions
        Public ReadOnly Property FormattingMarkVisibility As New FormattingMarkOptions
        Public ReadOnly Property HorizontalRuler As New VisibilityOptions
        Public ReadOnly Property VerticalRuler As New VisibilityOptions
    End Class

    Public Class RichEditAppearance
        Public ReadOnly Property Text As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>A rich text box that shows an RTF file through LoadDocument.</summary>
    Public Class RichEditControl
        Inherits RichTextBox
        Public Property ActiveViewType As RichEditViewType
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property DragDropMode As DragDropMode
        Public Property Unit As DevExpress.Office.DocumentUnit
        Public ReadOnly Property Appearance As New RichEditAppearance
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Options As New RichEditOptions
        ''' <summary>
        ''' The file is always read as RTF, so a file in any other format makes RichTextBox.LoadFile
        ''' throw ArgumentException, unlike DevExpress, which chooses the format from the file's
        ''' extension.
        ''' </summary>
        Public Sub LoadDocument(fileName As String)
            LoadFile(fileName, RichTextBoxStreamType.RichText)
        End Sub
    End Class
End Namespace
