' Backs the trace form's toolbar, ISN text box and per-tab buttons by passing each to a query or
' export routine defined elsewhere in the class. Toolbar Search runs fFindData under a wait cursor
' and shows any error in a message box. Each tab's Find button sets the wait cursor, disables
' itself, calls its query with False, then re-enables itself. Each Export button skips an empty
' grid and passes that grid to fSysSet.gExportDataGridViewToExcel. One shared paint handler
' numbers the rows of every grid.
Imports sysPublic.clsPublic
Partial Public Class L001
   Inherits sysPublic.frmBaseForm

#Region " BackEvent "
   ''' <summary>
   ''' The cursor reset sits in Finally so it runs even when fFindData throws. The exception is not
   ''' rethrown, so the user sees only its message.
   ''' </summary>
   Protected Overrides Sub fBasetlSearchClick()
      Try
         Me.Cursor = Cursors.WaitCursor
         fFindData()
      Catch ex As Exception
         MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

      Finally
         Me.Cursor = Cursors.Default
      End Try
   End Sub

   ''' <summary>
   ''' Exports every main result grid in one call, using the array overload of the same helper the
   ''' single-grid Export buttons use.
   ''' </summary>
   Protected Overrides Sub fBasetlExportClick()

      ' In VB, (13) is the upper bound, so this array holds 14 grids at indexes 0 to 13. Raise the
      ' bound when adding a grid, and fill every slot. The list grids are left out because each
      ' has its own export button.
      Dim dgvAry(13) As DataGridView

      dgvAry(0) = dgvPass
      dgvAry(1) = dgvTin
      dgvAry(2) = dgvSteel
      dgvAry(3) = dgvScraper
      dgvAry(4) = dgvUpLoadIsn
      dgvAry(5) = dgvRepairMain
      dgvAry(6) = dgvRepairSub
      dgvAry(7) = dgvReWork
      dgvAry(8) = dgvReWkIsn
      dgvAry(9) = dgvPkg
      dgvAry(10) = dgvShipment
      dgvAry(11) = dgvMdlRoute
      dgvAry(12) = dgvUpLoad
      dgvAry(13) = dgvReWkPkg

      fSysSet.gExportDataGridViewToExcel(dgvAry, True)

   End Sub
   ''' <summary>
   ''' The base refresh runs first, and the ISN box is cleared after it, so the box ends up empty.
   ''' </summary>
   Protected Overrides Sub tlRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      MyBase.tlRefresh_Click(sender, e)
      txtIsn.Text = ""
   End Sub
   ''' <summary>
   ''' Closing the form is the whole exit action; nothing is saved first.
   ''' </summary>
   Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.Close()
   End Sub
#End Region
#Region " frmEvent"
#Region " Mouse & Key Event"
   ''' <summary>
   ''' sender is Object, so these member calls are late-bound. The empty Catch ignores any failure.
   ''' </summary>
   Private Sub txtIsn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsn.Enter

      Try
         sender.backcolor = gColor.GotColor
         ' Selecting the whole text lets a newly typed or scanned ISN replace the previous one
         ' instead of appending to it.
         sender.SelectionStart = 0
         sender.SelectionLength = sender.Text.Length()
      Catch ex As Exception

      End Try

   End Sub

   ''' <summary>
   ''' Only Enter is acted on; every other key passes through to the text box unchanged.
   ''' </summary>
   Private Sub txtIsn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIsn.KeyDown
      Select Case e.KeyCode
         Case Keys.Enter
            ' A blank or whitespace-only ISN starts no search. Trim is used only for this test,
            ' and the text itself is left as typed.
            If (txtIsn.Text.Trim() = "") Then Exit Sub
            tlSearch_Click(sender, e)
      End Select
   End Sub

   ''' <summary>
   ''' Restores the colour that the Enter handler changed on focus.
   ''' </summary>
   Private Sub txtIsn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsn.Leave
      sender.backcolor = gColor.LostColor
   End Sub

#End Region
#Region " DataGridView "
   ''' <summary>
   ''' One handler paints 1-based row numbers into the row header of every listed grid. sender is
   ''' late-bound to whichever grid raised the event. A grid missing from the Handles list shows no
   ''' numbers.
   ''' </summary>
   Private Sub dgvPass_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvPass.RowPostPaint, dgvTin.RowPostPaint, dgvMdlRoute.RowPostPaint, dgvTinUse.RowPostPaint, dgvTinIsn.RowPostPaint, dgvSteel.RowPostPaint, dgvSteelLst.RowPostPaint, dgvScraper.RowPostPaint, dgvScraperLst.RowPostPaint, dgvUpLoad.RowPostPaint, dgvUpLoadIsn.RowPostPaint, dgvRepairSub.RowPostPaint, dgvWoRepair.RowPostPaint, dgvWoRepairLst.RowPostPaint, dgvRepairMain.RowPostPaint, dgvReWkIsn.RowPostPaint, dgvReWkPkg.RowPostPaint, dgvReWork.RowPostPaint, dgvPkg.RowPostPaint, dgvPkgLst.RowPostPaint, dgvShipment.RowPostPaint, dgvShipmentLst.RowPostPaint, dgvShipmentIsnLst.RowPostPaint
      Try
         ' The width is RowHeadersWidth minus 4, so right-aligned text keeps a 4-pixel gap from
         ' the header's edge. With a 41-pixel header, the text box is 37 pixels wide.
         Dim rect As Rectangle = New Rectangle(e.RowBounds.Location.X, _
             e.RowBounds.Location.Y, _
             sender.RowHeadersWidth - 4, e.RowBounds.Height)
         ' RowIndex starts at 0, so the first row shows "1" and the row at index 9 shows "10".
         ' Font and colour come from the grid's row-header style, so the numbers follow each
         ' grid's own header look.
         TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
         sender.RowHeadersDefaultCellStyle.Font, _
         rect, sender.RowHeadersDefaultCellStyle.ForeColor, _
         TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
      Catch ex As Exception

      End Try


   End Sub
#End Region
#End Region
#Region " User Function "
#Region " Inspect Tab"

#Region " Maintain BOM Tab "
#End Region

#Region " Tin Tab"
   ''' <summary>
   ''' Every Find button in this file follows the same order: wait cursor, disable, query, enable,
   ''' default cursor. The button stays disabled while the query runs on the UI thread.
   ''' </summary>
   Private Sub btnFindTinUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindTinUse.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindTinUse.Enabled = False
      fFindTinData(False)
      btnFindTinUse.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' Returns without exporting when the grid has no rows. Every Export button in this file uses
   ''' the same guard.
   ''' </summary>
   Private Sub btnExpTinUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpTinUse.Click
      If dgvTinUse.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvTinUse, True)
   End Sub

   ''' <summary>
   ''' Fills dgvTinIsn, the grid that btnExpTinIsn exports.
   ''' </summary>
   Private Sub btnFindTinIsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindTinIsn.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindTinIsn.Enabled = False

      fFindTinUseIsnList(False)

      btnFindTinIsn.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpTinIsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpTinIsn.Click
      If dgvTinIsn.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvTinIsn, True)
   End Sub
#End Region

#Region " Scraper Tab"

#Region " Trace Steel from Scraper Tab "
   ''' <summary>
   ''' Runs the steel ISN list query, whose rows btnExpSteelLst exports from dgvSteelLst.
   ''' </summary>
   Private Sub btnFindSteelLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindSteelLst.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindSteelLst.Enabled = False

      fFindSteelUseIsnList(False)

      btnFindSteelLst.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpSteelLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpSteelLst.Click
      If dgvSteelLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvSteelLst, True)
   End Sub

#End Region


#Region " Msp from Scraper Tab "
   ''' <summary>
   ''' Runs the scraper ISN list query, whose rows btnExpScraperLst exports from dgvScraperLst.
   ''' </summary>
   Private Sub btnFindScraperLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindScraperLst.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindScraperLst.Enabled = False

      fFindScraperUseIsnList(False)

      btnFindScraperLst.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpScraperLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpScraperLst.Click
      If dgvScraperLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvScraperLst, True)
   End Sub
#End Region

#End Region

#Region " Repair Tab"
#Region "WoRepair Tab"
   ''' <summary>
   ''' Runs the repair work-order query, whose rows btnExpWoRepair exports from dgvWoRepair.
   ''' </summary>
   Private Sub btnFindWoRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindWoRepair.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindWoRepair.Enabled = False

      fFindRepairWo(False)

      btnFindWoRepair.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpWoRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpWoRepair.Click
      If dgvWoRepair.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvWoRepair, True)
   End Sub
   ''' <summary>
   ''' Runs the repair work-order list query, whose rows btnExpWoRepairLst exports from
   ''' dgvWoRepairLst.
   ''' </summary>
   Private Sub btnFindWoRepairLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindWoRepairLst.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindWoRepairLst.Enabled = False

      fFindRepairWoList(False)

      btnFindWoRepairLst.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpWoRepairLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpWoRepairLst.Click
      If dgvWoRepairLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvWoRepairLst, True)
   End Sub
#End Region


#End Region

#Region " Shipment Tab"
   ''' <summary>
   ''' Runs the package list query, whose rows btnExpPkgLst exports from dgvPkgLst.
   ''' </summary>
   Private Sub btnFindPkgLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindPkgLst.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindPkgLst.Enabled = False

      fFindPkgList(False)

      btnFindPkgLst.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpPkgLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpPkgLst.Click
      If dgvPkgLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvPkgLst, True)
   End Sub
   ''' <summary>
   ''' Runs the shipment list query, whose rows btnExpShipment exports from dgvShipmentLst.
   ''' </summary>
   Private Sub btnFindShipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindShipment.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindShipment.Enabled = False

      fFindShipmentList(False)

      btnFindShipment.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' The button is named for shipments, but the grid it exports is dgvShipmentLst, not
   ''' dgvShipment; dgvShipment is exported only by the toolbar Export.
   ''' </summary>
   Private Sub btnExpShipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpShipment.Click
      If dgvShipmentLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvShipmentLst, True)
   End Sub
   ''' <summary>
   ''' Runs the shipment ISN list query, whose rows btnExpShipmentIsn exports from
   ''' dgvShipmentIsnLst.
   ''' </summary>
   Private Sub btnFindShipmentIsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindShipmentIsn.Click
      Me.Cursor = Cursors.WaitCursor
      btnFindShipmentIsn.Enabled = False

      fFindShipmentListISN(False)

      btnFindShipmentIsn.Enabled = True
      Me.Cursor = Cursors.Default
   End Sub

   Private Sub btnExpShipmentIsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpShipmentIsn.Click
      If dgvShipmentIsnLst.Rows.Count = 0 Then Exit Sub
      fSysSet.gExportDataGridViewToExcel(dgvShipmentIsnLst, True)
   End Sub
#End Region

#End Region

#End Region
End Class
