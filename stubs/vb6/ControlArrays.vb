' Stands in for the control arrays GroupBoxArray, PanelArray and LabelArray of
' Microsoft.VisualBasic.Compatibility.VB6 (the VB6 upgrade compatibility library), which is not to
' be had here. The designers fill them with SetIndex; the code counts them and reads them by index.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Controls of one kind held under a Short index, as a VB6 control array was.
    ''' </summary>
    Public MustInherit Class ControlArray(Of T As System.Windows.Forms.Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mControls As New SortedDictionary(Of Short, T)

        Protected Sub New()
        End Sub

        Protected Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>Puts the control into the array at Index.</summary>
        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            mControls(Index) = o
        End Sub

        ''' <summary>The control at Index.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return mControls(Index)
            End Get
        End Property

        ''' <summary>How many controls the array holds.</summary>
        Public Function Count() As Short
            Return CShort(mControls.Count)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits ControlArray(Of System.Windows.Forms.GroupBox)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits ControlArray(Of System.Windows.Forms.Panel)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of System.Windows.Forms.Label)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

End Namespace
