' Stand-in for the list bar control that the program carried as source and that is missing:
' one large button per item, with its caption and its ImageList image; a click selects it.

Namespace stundata.vbAccelerator.Controls.ListBar

    Public Class ButtonListBar
        Inherits UserControl

        Private ReadOnly m_Items As ButtonListBarItemCollection

        ''' <summary>Raised when an item becomes the selected one.</summary>
        Public Event SelectedItemChanged As EventHandler

        Public Sub New()
            m_Items = New ButtonListBarItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As ButtonListBarItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public Property ButtonWidth As Integer = 96
        Public Property ImageList As ImageList
        Public Property ToolTip As ToolTip

        Friend Sub SelectOnly(item As ButtonListBarItem)
            For Each other In m_Items.List
                other.SetSelected(other Is item)
            Next
            RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Lays the buttons out top to bottom in item order.</summary>
        Friend Sub Arrange()
            SuspendLayout()
            Controls.Clear()
            Dim top = 0
            For Each item In m_Items.List
                With item.Button
                    .Width = ButtonWidth
                    .Height = 72
                    .Top = top
                    .Left = 0
                    .ImageList = ImageList
                    .ImageIndex = item.ImageIndex
                    .TextImageRelation = TextImageRelation.ImageAboveText
                    top += .Height
                End With
                Controls.Add(item.Button)
            Next
            ResumeLayout()
        End Sub
    End Class

    Public Class ButtonListBarItemCollection
        Private ReadOnly m_Bar As ButtonListBar
        Friend ReadOnly List As New List(Of ButtonListBarItem)

        Friend Sub New(bar As ButtonListBar)
            m_Bar = bar
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As ButtonListBarItem
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Sub Add(item As ButtonListBarItem)
            item.Bar = m_Bar
            List.Add(item)
            m_Bar.Arrange()
        End Sub

        Public Sub Clear()
            For Each listItem In List
                listItem.Button.Dispose()
            Next
            List.Clear()
            m_Bar.Arrange()
        End Sub
    End Class

    Public Class ButtonListBarItem
        Friend Bar As ButtonListBar
        Friend ReadOnly Button As New Button
        Friend ReadOnly ImageIndex As Integer
        Private m_Selected As Boolean

        Public Sub New(caption As String, imageIndex As Integer)
            Me.ImageIndex = imageIndex
            Button.Text = caption
            AddHandler Button.Click, Sub() Selected = True
        End Sub

        ''' <summary>Setting it selects this item alone and raises the bar's SelectedItemChanged.</summary>
        Public Property Selected As Boolean
            Get
                Return m_Selected
            End Get
            Set(value As Boolean)
                If value AndAlso Bar IsNot Nothing Then
                    Bar.SelectOnly(Me)
                Else
                    SetSelected(value)
                End If
            End Set
        End Property

        Friend Sub SetSelected(value As Boolean)
            m_Selected = value
            Button.FlatStyle = If(value, FlatStyle.Flat, FlatStyle.Standard)
            Button.BackColor = If(value, SystemColors.Highlight, SystemColors.Control)
            Button.ForeColor = If(value, SystemColors.HighlightText, SystemColors.ControlText)
        End Sub
    End Class

End Namespace
