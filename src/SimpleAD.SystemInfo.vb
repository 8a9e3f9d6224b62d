' Collects operating system and hardware details over WMI for a comma-separated list of computers
' and fills the system-info list view with one row per computer. For each name it connects through
' a winmgmts moniker and queries eight WMI classes in a fixed order. Each class adds one subitem
' to the row, except the operating system, which adds two, so the column order follows the Win32
' array. A progress bar advances once per computer that connects, and the Excel export menu item
' is revealed when the loop ends.
Imports System
Imports System.DirectoryServices
Imports WbemScripting
Imports Microsoft.Office.Interop
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

#Region "System Info"
    Public Sub sysinfo(ByVal WhatPC As String)
        ' The row text keeps any spaces around each name, because names are only trimmed when the
        ' WMI moniker is built.
        Dim toStart() As String = WhatPC.Split(",")
        Dim ComputerStr As String
        ' The order of these eight entries sets the order of the subitems in each row, and the
        ' loop below indexes them 0 to 7.
        Dim Win32() As String = {"Win32_OperatingSystem", "Win32_Processor", "Win32_ComputerSystem", "Win32_LogicalDisk", "Win32_NetworkAdapter", "Win32_VideoController", "Win32_SoundDevice", "Win32_Printer"}
        Dim retObjSet As WbemScripting.SWbemObjectSet
        Dim LVI As ListViewItem
        Dim objItem As WbemScripting.SWbemObject
        If toStart.Length <> 0 Then
            Prog_ListComputer.Value = 0
            Prog_ListComputer.Show()
            ' One step a computer, so the bar is full at the last one, however many there are.
            Prog_ListComputer.Maximum = toStart.Length
            Prog_ListComputer.Step = 1
        End If
        Prog_ListComputer.Show()
        ' Repaints so the bar and earlier rows appear before the next blocking WMI calls.
        Me.Update()
        For Each ComputerStr In toStart
            LVI = lst_sysinfo.Items.Add(ComputerStr)
            Dim objWMIService As WbemScripting.SWbemServices
            Dim I As Integer
            Try
                ' On a failed connection the row gets one status subitem, and Continue For skips
                ' the PerformStep at the end of the loop, so the bar does not advance for that
                ' computer.
                objWMIService = GetObject("winmgmts:\\" & ComputerStr.Trim)
            Catch
                LVI.SubItems.Add("Failed to Connect")
                Continue For
            End Try
            For I = 0 To 7
                ' The flag 16 is the WbemScripting wbemFlagReturnImmediately value, so the call
                ' returns an enumerator without waiting for every instance.
                retObjSet = objWMIService.InstancesOf(Win32(I), 16)
                ' This is reset for each class and holds the text for that column; an empty value
                ' means no entry has been added yet, so the next entry gets no leading ", ".
                Dim tmp As Object = ""
                If Win32(I) = "Win32_OperatingSystem" Then
                    For Each objItem In retObjSet
                        ' Adds two columns, Caption then CSDVersion, so this class takes two
                        ' subitems.
                        LVI.SubItems.Add(objItem.Properties_.Item("Caption", 0).Value.ToString)
                        LVI.SubItems.Add(objItem.Properties_.Item("CSDVersion", 0).Value.ToString)
                    Next
                End If
                If Win32(I) = "Win32_Processor" Then
                    For Each objItem In retObjSet
                        If tmp <> "" Then
                            tmp = tmp & ", " & objItem.Properties_.Item("Name", 0).Value.ToString.Trim
                        Else
                            tmp = objItem.Properties_.Item("Name", 0).Value.ToString.Trim
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_ComputerSystem" Then
                    For Each objItem In retObjSet
                        ' If several instances are returned, each one overwrites this value and
                        ' only the last is shown.
                        tmp = objItem.Properties_.Item("TotalPhysicalMemory", 0).Value.ToString
                        If Int(tmp) > 0 Then
                            ' Converts bytes to rounded megabytes, then to gigabytes from 1000MB
                            ' upward: 8589934592 bytes gives 8192, which becomes "8GB", while
                            ' 536870912 gives "512MB". A total of 0 is left as "0" with no unit.
                            tmp = Math.Round(((Int(tmp) / 1024) / 1024)).ToString
                            If Int(tmp) >= 1000 Then
                                tmp = Math.Round(((Int(tmp) / 1024))).ToString & "GB"
                            Else
                                tmp = tmp & "MB"
                            End If
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_LogicalDisk" Then
                    For Each objItem In retObjSet
                        Dim DiskSize, DiskFree, FirstSize, FirstFree As Object
                        ' The first disk (empty accumulator) goes through the First* branch with
                        ' no separator, and later disks append after ", ".
                        If tmp <> "" Then
                            DiskSize = objItem.Properties_.Item("Size", 0).Value.ToString
                            ' If Int cannot convert the WMI string, the empty catch leaves that
                            ' raw string as the size.
                            Try
                                If Int(DiskSize) > 0 Then
                                    DiskSize = Math.Round(((Int(DiskSize) / 1024) / 1024)).ToString
                                    If Int(DiskSize) >= 1000 Then
                                        DiskSize = Math.Round(((Int(DiskSize) / 1024))).ToString & "GB"
                                    Else
                                        DiskSize = DiskSize & "MB"
                                    End If
                                End If
                            Catch
                            End Try
                            DiskFree = objItem.Properties_.Item("FreeSpace", 0).Value.ToString
                            Try
                                If Int(DiskFree) > 0 Then
                                    DiskFree = Math.Round(((Int(DiskFree) / 1024) / 1024)).ToString
                                    If Int(DiskFree) >= 1000 Then
                                        DiskFree = Math.Round(((Int(DiskFree) / 1024))).ToString & "GB"
                                    Else
                                        DiskFree = DiskFree & "MB"
                                    End If
                                End If
                            Catch
                            End Try
                            ' The sizes keep their WMI text when conversion fails, so this falls
                            ' to the caption-only form only when both strings are empty.
                            If DiskSize <> "" Or DiskFree <> "" Then
                                ' The caption is joined to the sizes with no space, e.g. Size
                                ' 107374182400 and FreeSpace 42949672960 give "C:100GB/40GB".
                                tmp = tmp & ", " & objItem.Properties_.Item("Caption", 0).Value.ToString & DiskSize & "/" & DiskFree
                            Else
                                tmp = tmp & ", " & objItem.Properties_.Item("Caption", 0).Value.ToString
                            End If
                        Else
                            FirstSize = objItem.Properties_.Item("Size", 0).Value.ToString
                            Try
                                If Int(FirstSize) > 0 Then
                                    FirstSize = Math.Round(((Int(FirstSize) / 1024) / 1024)).ToString
                                    If Int(FirstSize) >= 1000 Then
                                        FirstSize = Math.Round(((Int(FirstSize) / 1024))).ToString & "GB"
                                    Else
                                        FirstSize = FirstSize & "MB"
                                    End If
                                End If
                            Catch
                            End Try
                            FirstFree = objItem.Properties_.Item("FreeSpace", 0).Value.ToString
                            Try
                                If Int(FirstFree) > 0 Then
                                    FirstFree = Math.Round(((Int(FirstFree) / 1024) / 1024)).ToString
                                    If Int(FirstFree) >= 1000 Then
                                        FirstFree = Math.Round(((Int(FirstFree) / 1024))).ToString & "GB"
                                    Else
                                        FirstFree = FirstFree & "MB"
                                    End If
                                End If
                            Catch
                            End Try
                            If FirstSize <> "" Or FirstFree <> "" Then
                                tmp = objItem.Properties_.Item("Caption", 0).Value.ToString & FirstSize & "/" & FirstFree
                            Else
                                tmp = objItem.Properties_.Item("Caption", 0).Value.ToString
                            End If
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_NetworkAdapter" Then
                    For Each objItem In retObjSet
                        Try
                            ' Adapters with an empty NetConnectionID are skipped. If reading that
                            ' property throws, the empty catch lets the adapter be listed anyway.
                            If Win32(I) = "Win32_NetworkAdapter" And objItem.Properties_.Item("NetConnectionID", 0).Value.ToString = "" Then Continue For
                        Catch e As Exception
                        End Try
                        If tmp <> "" Then
                            ' Each adapter is shown as "Name (MAC)", with both parts trimmed.
                            tmp = tmp & ", " & objItem.Properties_.Item("Name", 0).Value.ToString.Trim & " (" & objItem.Properties_.Item("MACAddress", 0).Value.ToString.Trim & ")"
                        Else
                            tmp = objItem.Properties_.Item("Name", 0).Value.ToString.Trim & " (" & objItem.Properties_.Item("MACAddress", 0).Value.ToString.Trim & ")"
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_VideoController" Then
                    For Each objItem In retObjSet
                        If tmp <> "" Then
                            ' Video, sound and printer columns each list the Caption of every
                            ' instance, joined by ", ".
                            tmp = tmp & ", " & objItem.Properties_.Item("Caption", 0).Value.ToString
                        Else
                            tmp = objItem.Properties_.Item("Caption", 0).Value.ToString
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_SoundDevice" Then
                    For Each objItem In retObjSet
                        If tmp <> "" Then
                            tmp = tmp & ", " & objItem.Properties_.Item("Caption", 0).Value.ToString
                        Else
                            tmp = objItem.Properties_.Item("Caption", 0).Value.ToString
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
                If Win32(I) = "Win32_Printer" Then
                    For Each objItem In retObjSet
                        If tmp <> "" Then
                            tmp = tmp & ", " & objItem.Properties_.Item("Caption", 0).Value.ToString
                        Else
                            tmp = objItem.Properties_.Item("Caption", 0).Value.ToString
                        End If
                    Next
                    LVI.SubItems.Add(tmp)
                End If
            Next
            Me.Update()
            ' The bar steps only after all eight classes for this computer have been added.
            Prog_ListComputer.PerformStep()
        Next
        ' The export item is enabled even when every computer failed to connect, since only the
        ' loop's end is required.
        ExportToExcelToolStripMenuItem.Enabled = True
        ExportToExcelToolStripMenuItem.Visible = True
        Prog_ListComputer.Hide()
    End Sub
#End Region

End Class
