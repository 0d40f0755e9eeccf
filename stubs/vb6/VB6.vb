' Stand-in for Microsoft.VisualBasic.Compatibility.VB6, which is not to be had here:
' only the members that the ralterix designer calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>A ListBox of the current folder's files that match Pattern.</summary>
    Public Class FileListBox
        Inherits ListBox

        Private m_Pattern As String = "*.*"

        Public Property Pattern() As String
            Get
                Return m_Pattern
            End Get
            Set(ByVal value As String)
                m_Pattern = value
                Items.Clear()
                For Each fichier As String In System.IO.Directory.GetFiles(System.IO.Directory.GetCurrentDirectory(), value)
                    Items.Add(System.IO.Path.GetFileName(fichier))
                Next
            End Set
        End Property
    End Class

    ''' <summary>A control array: remembers the index that the designer gives each control.</summary>
    Public Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly indexes As New System.Collections.Generic.Dictionary(Of T, Short)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            indexes(o) = Index
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
