' Stands in for AxComctlLib.AxTabStrip, the .NET wrapper of the VB6 common controls' TabStrip
' ActiveX control, which is not to be had here (and Mono's AxHost cannot host a control). A Windows
' Forms TabControl used, like the TabStrip, as a row of tabs only: the forms lay their own panels
' over it and bring one to the front on ClickEvent. The tabs were kept in the control's saved state
' (OcxState), which is not read; a form adds them with TabPages.Add(caption).
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace AxComctlLib

    Public Class AxTabStrip
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Private mOcxState As System.Windows.Forms.AxHost.State

        ''' <summary>Raised when another tab is chosen.</summary>
        Public Event ClickEvent As EventHandler

        ''' <summary>The saved state of the ActiveX control; kept, not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState() As System.Windows.Forms.AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As System.Windows.Forms.AxHost.State)
                mOcxState = value
            End Set
        End Property

        ''' <summary>The chosen tab (its Index counts from 1), or Nothing when there are no tabs.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property SelectedItem() As ComctlLib.Tab
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return New ComctlLib.Tab(CShort(SelectedIndex + 1))
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 Then RaiseEvent ClickEvent(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
