' Holds the shared state of a designer-generated Windows Forms form: event-raising menu items,
' strings and flags kept for the class's other members, and numeric account and group flag
' constants. Its only logic is Dispose, which releases the component container before the base
' form cleans itself up.
Imports System.Drawing.Printing
Imports System.IO
Imports System.DirectoryServices
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports WbemScripting

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SimpleAD
    Inherits System.Windows.Forms.Form

    Private components As IContainer
    ''' <summary>
    ''' WithEvents lets handler methods bind to these menu items through Handles clauses.
    ''' </summary>
    Friend WithEvents ForceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonForceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonForceToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

    Dim ADTree As System.Windows.Forms.TreeNode
    Dim subresEnt As Object
    Dim subouresEnt As Object
    Dim ADobj As Object
    Dim inet_Group As String
    Dim domain As String 'should be global within class
    Dim ldap As String
    Dim vncpath As String 'var for the path to the vnc executeable
    Dim drive As String
    Dim serverName As String
    Dim domaincontroller As String
    Dim user_folder_type As String
    Dim defaultpwd As String
    Dim defaultpcclick As String
    Dim defaultPasswordonFail As String
    Const UNIVERSAL_SECURITY = &H80000008I
    Const ACCOUNTDISABLED = &H0002 'Accoun is disabled
    Const ACCOUNTPWDNEXPIRE = &H10000 'account password never expires
    Private tree_lock As Boolean
    Private pingpc As Boolean
    Private logonrequired As Boolean

    Private results As ArrayList

    Private memberships_changed As Boolean

    Private folderAsUsername As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, not during finalization, and
        ' only if a container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must still run on both paths so the form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
