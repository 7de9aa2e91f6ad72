' Designer-built part of a form derived from the shared base form, declaring its panel and two
' buttons, plus a clsPublic instance and a thread reference.
Imports sysPublic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class L001
    Inherits sysPublic.frmBaseForm

    Dim fSysSet As New clsPublic
    Dim fThread As Threading.Thread

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and skipped when the form has none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, after its components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    ''' <summary>
    ''' WithEvents lets Handles clauses bind click handlers to these buttons.
    ''' </summary>
    Friend WithEvents btnExpShipmentIsn As System.Windows.Forms.Button
    Friend WithEvents btnFindShipmentIsn As System.Windows.Forms.Button

End Class
