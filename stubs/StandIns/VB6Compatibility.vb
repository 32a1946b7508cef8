' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is
' not to be had here: only the members that frmDDNS calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>A string that always holds the given number of characters.</summary>
    Public Class FixedLengthString
        Private m_Value As String

        Public Sub New(ByVal MaxChars As Integer)
            m_Value = New String(" "c, MaxChars)
        End Sub
    End Class

    ''' <summary>A control array of menu items: one Click event for all of them, told apart by index.</summary>
    Public Class ToolStripMenuItemArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Items As New Dictionary(Of Short, ToolStripMenuItem)

        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As ToolStripMenuItem
            Get
                Return m_Items(Index)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As ToolStripMenuItem, ByVal Index As Short)
            m_Items(Index) = o
            AddHandler o.Click, AddressOf Item_Click
        End Sub

        Public Function GetIndex(ByVal o As ToolStripMenuItem) As Short
            For Each pair As KeyValuePair(Of Short, ToolStripMenuItem) In m_Items
                If pair.Value Is o Then Return pair.Key
            Next
            Throw New ArgumentException("The item is not part of the array.")
        End Function

        Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
