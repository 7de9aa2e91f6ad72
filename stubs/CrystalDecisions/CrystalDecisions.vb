' Stand-in for the Crystal Reports runtime (ReportDocument, TableLogOnInfo, CrystalReportViewer),
' which cannot be had on this machine. It holds only the members that sysPublic calls and renders
' nothing: the viewer is a plain empty control.
Namespace CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
    End Class

    Public Class TableLogOnInfo
        Public ReadOnly Property ConnectionInfo As New ConnectionInfo
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Table
        Public Property LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class Tables
        Inherits System.Collections.Generic.List(Of Table)
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables From {New Table}
    End Class

    Public Class ReportDocument
        Public ReadOnly Property Database As New Database
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.Control
        Public Property ReportSource As Object
    End Class
End Namespace
