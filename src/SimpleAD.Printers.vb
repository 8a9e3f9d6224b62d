Imports System.DirectoryServices
Imports WbemScripting

Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    Private Sub ComputerToolStripMenuItem2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComputerToolStripMenuItem2.MouseEnter
        ' As the mouse hovers over the computer object in the menu, renew the WMI loop
        ' Loop will find all network and USB connected printers.

        Dim wbemObjectSet As SWbemObjectSet
        Dim objWMIService As SWbemServices

        ' Set up the desired properties to retreive from the query (temp = 1 row; objects to populate = the item selected)
        Dim strClient As String
        Dim objItem As SWbemObject

        ' *For the computer selected in the listview
        If (lstResults.SelectedItems.Count = 1) Then
            ' Drop the previous machine's printers first, because this runs on every hover and
            ' would otherwise keep adding duplicate entries.
            ClearPrinterQueaToolStripMenuItem.DropDownItems.Clear()
            strClient = lstResults.SelectedItems(0).Text


            '*see if you can connect to the WMI provider on the computers.
            Try
                ' If the machine cannot be reached over WMI, the entry is disabled and the submenu
                ' stays empty.
                objWMIService = GetObject("winmgmts:\\" + strClient)
            Catch
                ClearPrinterQueaToolStripMenuItem.Enabled = False
                Exit Sub
            End Try
            ' Flag 16 returns results right away rather than waiting for the whole set.
            wbemObjectSet = objWMIService.InstancesOf("Win32_Printer", 16)

            For Each objItem In wbemObjectSet

                ' Each printer's Caption is both the submenu text and, through clear_Click,
                ' the printer name passed on.
                ClearPrinterQueaToolStripMenuItem.DropDownItems.Add(objItem.Properties_.Item("Caption", 0).Value.ToString(), Nothing, AddressOf Me.clear_Click)

                ClearPrinterQueaToolStripMenuItem.Enabled = True

            Next

            If lstResults.SelectedItems.Count = 0 Or lstResults.SelectedItems.Count >= 2 Then
                ClearPrinterQueaToolStripMenuItem.Enabled = False
            ElseIf lstResults.SelectedItems.Count = 1 Then
                ' A computer with no printers leaves the submenu empty, and the entry disabled.
                ClearPrinterQueaToolStripMenuItem.Enabled = ClearPrinterQueaToolStripMenuItem.DropDownItems.Count > 0
            End If

        Else
            ClearPrinterQueaToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub clear_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the printers' submenu items call this, so sender.ToString() gives the clicked item's text,
        ' which is the printer caption.
        clearprinter(lstResults.SelectedItems(0).Text, sender.ToString())
    End Sub


End Class
