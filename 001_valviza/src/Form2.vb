' Builds a Windows Forms window through InitializeComponent, and on disposal releases the
' designer's component container before base cleanup.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private isFirstPostBack As Boolean = False
    Dim SoundPlayer As New System.Media.SoundPlayer

    Private oOriginalRegion As Region = Nothing
    Dim bFormDragging As Boolean = False
    Dim oPointClicked As Point
    Dim JXEdit As Boolean
    Dim MingDanUrl, Music4Str, Music8Str, Music17Str, Music104Str, Music108Str As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when the designer added none, and disposing is False on
            ' finalizer calls, when managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base cleanup still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
End Class
