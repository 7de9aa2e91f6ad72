''' <summary>
''' The report viewer window that gShowFormsViewReports shows: one viewer filling the form.
''' </summary>
Public Class frmViewReports
    Inherits System.Windows.Forms.Form
    Friend WithEvents cryReportView As New CrystalDecisions.Windows.Forms.CrystalReportViewer

    Public Sub New()
        Me.ClientSize = New Size(800, 600)
        Me.WindowState = FormWindowState.Maximized
        cryReportView.Dock = DockStyle.Fill
        Me.Controls.Add(cryReportView)
    End Sub
End Class
