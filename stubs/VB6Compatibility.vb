' A small stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which is not available here. It holds only the types and members the project calls: the control
' arrays its designers declare, FixedLengthString, and a few Support functions.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Common part of the control arrays: a set of controls of one type, each with a Short index.
    ''' Designers create the array, call BeginInit, SetIndex for each control, then EndInit. Events of
    ''' the member controls reach the array's handlers from EndInit on (or at once for a control set
    ''' or loaded later), with the member control as sender.
    ''' </summary>
    Public MustInherit Class ControlArray(Of T As {Control, New})
        Inherits Component
        Implements ISupportInitialize, IEnumerable(Of T)

        Private ReadOnly members As New SortedList(Of Short, T)
        Private initializing As Boolean

        Protected Sub New()
        End Sub

        Protected Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Connects (hook True) or disconnects the array's handlers to one control's events.</summary>
        Protected MustOverride Sub HookEvents(ByVal control As T, ByVal hook As Boolean)

        ''' <summary>Copies the type's own appearance properties for Load; the common ones are done already.</summary>
        Protected Overridable Sub CopyProperties(ByVal source As T, ByVal target As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Not initializing Then Return
            initializing = False
            For Each c As T In members.Values
                HookEvents(c, True)
            Next
        End Sub

        Public Sub SetIndex(ByVal control As T, ByVal index As Short)
            If control Is Nothing Then Throw New ArgumentNullException("control")
            Dim oldIndex As Integer = members.IndexOfValue(control)
            If oldIndex >= 0 Then
                If members.Keys(oldIndex) = index Then Return
                members.RemoveAt(oldIndex)
                If Not initializing Then HookEvents(control, False)
            End If
            Dim previous As T = Nothing
            If members.TryGetValue(index, previous) AndAlso Not initializing Then HookEvents(previous, False)
            members(index) = control
            If Not initializing Then HookEvents(control, True)
        End Sub

        Public Function GetIndex(ByVal control As T) As Short
            Dim i As Integer = members.IndexOfValue(control)
            If i < 0 Then Throw New ArgumentException("The control is not a member of this control array.", "control")
            Return members.Keys(i)
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Dim c As T = Nothing
                If Not members.TryGetValue(index, c) Then
                    Throw New ArgumentOutOfRangeException("index", index, "Control array element " & index & " doesn't exist.")
                End If
                Return c
            End Get
        End Property

        Public ReadOnly Property Count As Short
            Get
                Return CShort(members.Count)
            End Get
        End Property

        ''' <summary>
        ''' VB6 Load: a new control like the lowest element (same parent, layout and appearance),
        ''' not visible, with the array's events.
        ''' </summary>
        Public Sub Load(ByVal index As Short)
            If members.ContainsKey(index) Then
                Throw New ArgumentException("Control array element " & index & " is already loaded.", "index")
            End If
            If members.Count = 0 Then Throw New InvalidOperationException("The control array has no element to copy.")
            Dim source As T = members.Values(0)
            Dim target As New T()
            target.SuspendLayout()
            Dim baseName As String = source.Name
            Dim cut As Integer = baseName.LastIndexOf("_"c)
            If cut > 0 AndAlso IsNumeric(baseName.Substring(cut + 1)) Then baseName = baseName.Substring(0, cut)
            target.Name = baseName & "_" & index
            target.Bounds = source.Bounds
            target.Anchor = source.Anchor
            target.Dock = source.Dock
            target.Font = source.Font
            target.ForeColor = source.ForeColor
            target.BackColor = source.BackColor
            target.Cursor = source.Cursor
            target.RightToLeft = source.RightToLeft
            target.Enabled = source.Enabled
            target.TabStop = source.TabStop
            target.Text = source.Text
            target.Tag = source.Tag
            CopyProperties(source, target)
            target.Visible = False
            target.ResumeLayout(False)
            members(index) = target
            If source.Parent IsNot Nothing Then
                source.Parent.Controls.Add(target)
                target.BringToFront()
            End If
            If Not initializing Then HookEvents(target, True)
        End Sub

        ''' <summary>VB6 Unload: takes the element off its parent, disposes it and drops it from the array.</summary>
        Public Sub Unload(ByVal index As Short)
            Dim c As T = Nothing
            If Not members.TryGetValue(index, c) Then
                Throw New ArgumentOutOfRangeException("index", index, "Control array element " & index & " doesn't exist.")
            End If
            members.Remove(index)
            If Not initializing Then HookEvents(c, False)
            If c.Parent IsNot Nothing Then c.Parent.Controls.Remove(c)
            c.Dispose()
        End Sub

        ''' <summary>The members in index order (a snapshot, so the loop body may Load or Unload).</summary>
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return New List(Of T)(members.Values).GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not initializing Then
                    For Each c As T In members.Values
                        HookEvents(c, False)
                    Next
                End If
                members.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArray(Of Button)

        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' Only Click is forwarded, so no other button event can be handled through this array,
        ''' while the library's ButtonArray also offers the other Button events, such as MouseDown,
        ''' KeyPress and Enter.
        ''' </summary>
        Protected Overrides Sub HookEvents(ByVal control As Button, ByVal hook As Boolean)
            If hook Then
                AddHandler control.Click, AddressOf OnClick
            Else
                RemoveHandler control.Click, AddressOf OnClick
            End If
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As Button, ByVal target As Button)
            target.FlatStyle = source.FlatStyle
            target.TextAlign = source.TextAlign
            target.Image = source.Image
            target.ImageAlign = source.ImageAlign
            target.UseVisualStyleBackColor = source.UseVisualStyleBackColor
        End Sub

        Private Sub OnClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal control As Label, ByVal hook As Boolean)
        End Sub

        ''' <summary>
        ''' A LabelArray passes on no events of its labels because this is empty, while the
        ''' library's LabelArray raises label events such as Click with the label as sender.
        ''' </summary>
        Protected Overrides Sub CopyProperties(ByVal source As Label, ByVal target As Label)
            target.AutoSize = source.AutoSize
            target.BorderStyle = source.BorderStyle
            target.TextAlign = source.TextAlign
            target.Image = source.Image
            target.ImageAlign = source.ImageAlign
            target.Size = source.Size
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits ControlArray(Of ComboBox)

        Public Event SelectedIndexChanged As EventHandler
        Public Event DropDown As EventHandler
        Public Event Leave As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' Only SelectedIndexChanged, DropDown and Leave reach the array here, while the library's
        ''' ComboBoxArray also forwards the other ComboBox events, such as Click, TextChanged and
        ''' KeyPress.
        ''' </summary>
        Protected Overrides Sub HookEvents(ByVal control As ComboBox, ByVal hook As Boolean)
            If hook Then
                AddHandler control.SelectedIndexChanged, AddressOf OnSelectedIndexChanged
                AddHandler control.DropDown, AddressOf OnDropDown
                AddHandler control.Leave, AddressOf OnLeave
            Else
                RemoveHandler control.SelectedIndexChanged, AddressOf OnSelectedIndexChanged
                RemoveHandler control.DropDown, AddressOf OnDropDown
                RemoveHandler control.Leave, AddressOf OnLeave
            End If
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As ComboBox, ByVal target As ComboBox)
            target.DropDownStyle = source.DropDownStyle
            target.Sorted = source.Sorted
            target.MaxDropDownItems = source.MaxDropDownItems
            target.Size = source.Size
        End Sub

        Private Sub OnSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub

        Private Sub OnDropDown(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DropDown(sender, e)
        End Sub

        Private Sub OnLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)

        Public Event KeyPress As KeyPressEventHandler
        Public Event Enter As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal control As TextBox, ByVal hook As Boolean)
            If hook Then
                AddHandler control.KeyPress, AddressOf OnKeyPress
                AddHandler control.Enter, AddressOf OnEnter
            Else
                RemoveHandler control.KeyPress, AddressOf OnKeyPress
                RemoveHandler control.Enter, AddressOf OnEnter
            End If
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As TextBox, ByVal target As TextBox)
            target.Multiline = source.Multiline
            target.ScrollBars = source.ScrollBars
            target.ReadOnly = source.ReadOnly
            target.MaxLength = source.MaxLength
            target.BorderStyle = source.BorderStyle
            target.TextAlign = source.TextAlign
            target.PasswordChar = source.PasswordChar
            target.Size = source.Size
        End Sub

        Private Sub OnKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub

        Private Sub OnEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArray(Of CheckBox)

        Public Event CheckStateChanged As EventHandler
        Public Event Enter As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal control As CheckBox, ByVal hook As Boolean)
            If hook Then
                AddHandler control.CheckStateChanged, AddressOf OnCheckStateChanged
                AddHandler control.Enter, AddressOf OnEnter
            Else
                RemoveHandler control.CheckStateChanged, AddressOf OnCheckStateChanged
                RemoveHandler control.Enter, AddressOf OnEnter
            End If
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As CheckBox, ByVal target As CheckBox)
            target.Appearance = source.Appearance
            target.CheckAlign = source.CheckAlign
            target.TextAlign = source.TextAlign
            target.FlatStyle = source.FlatStyle
            target.UseVisualStyleBackColor = source.UseVisualStyleBackColor
            target.CheckState = source.CheckState
        End Sub

        Private Sub OnCheckStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CheckStateChanged(sender, e)
        End Sub

        Private Sub OnEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)

        Public Event CheckedChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal control As RadioButton, ByVal hook As Boolean)
            If hook Then
                AddHandler control.CheckedChanged, AddressOf OnCheckedChanged
            Else
                RemoveHandler control.CheckedChanged, AddressOf OnCheckedChanged
            End If
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As RadioButton, ByVal target As RadioButton)
            target.Appearance = source.Appearance
            target.CheckAlign = source.CheckAlign
            target.TextAlign = source.TextAlign
            target.FlatStyle = source.FlatStyle
            target.UseVisualStyleBackColor = source.UseVisualStyleBackColor
        End Sub

        Private Sub OnCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits ControlArray(Of GroupBox)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(ByVal control As GroupBox, ByVal hook As Boolean)
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As GroupBox, ByVal target As GroupBox)
            target.FlatStyle = source.FlatStyle
        End Sub
    End Class

    ''' <summary>
    ''' A VB6 String * n. Value is always exactly n characters: a shorter value is padded with spaces,
    ''' a longer one cut. In a Binary file FilePut writes the n characters without a length prefix and
    ''' FileGet reads as many characters as Value holds, so the n-character records round-trip.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly length As Integer
        Private text As String

        Public Sub New(ByVal length As Integer)
            If length < 0 Then Throw New ArgumentOutOfRangeException("length")
            Me.length = length
            text = New String(" "c, length)
        End Sub

        Public Sub New(ByVal length As Integer, ByVal initialValue As String)
            Me.New(length)
            Value = initialValue
        End Sub

        Public Property Value As String
            Get
                Return text
            End Get
            Set(ByVal newValue As String)
                If newValue Is Nothing Then newValue = ""
                If newValue.Length >= length Then
                    text = newValue.Substring(0, length)
                Else
                    text = newValue.PadRight(length)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class

    Public Module Support
        ' 1440 twips to the inch at 96 pixels to the inch.
        Private Const TwipsPerPixel As Double = 15.0

        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            Return Strings.Format(expression, style)
        End Function

        ''' <summary>The display text of item index, as the list shows it.</summary>
        Public Function GetItemString(ByVal list As ComboBox, ByVal index As Integer) As String
            Return list.GetItemText(list.Items(index))
        End Function

        Public Function GetItemString(ByVal list As ListBox, ByVal index As Integer) As String
            Return list.GetItemText(list.Items(index))
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * TwipsPerPixel
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y / TwipsPerPixel
        End Function
    End Module

End Namespace
