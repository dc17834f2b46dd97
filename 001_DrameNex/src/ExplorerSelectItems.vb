Imports System.Security.Permissions
Imports System.Runtime.InteropServices
''' <summary>
''' A class that provides methods to manipulate Windows Explorer windows and select items.
''' </summary>
Public NotInheritable Class ExplorerSelectItems
    ''' <summary>
    ''' Shared state for one SetFolder, AddFile, Commit sequence; calls from separate sequences must
    ''' not interleave.
    ''' </summary>
    Private Shared pidlList As New List(Of IntPtr)
    Private Shared pidlFolder As IntPtr = IntPtr.Zero
    Private Shared _folderPath As String = String.Empty

    ''' <summary>
    ''' Set the current Explorer folder and clear all selected items
    ''' from the Selection list.
    ''' </summary>
    ''' <param name="folderPath">the folder pathname</param>
    ''' <returns>True if the request succeeds, False otherwise.</returns>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Public Shared Function SetFolder(ByVal folderPath As String) As Boolean
        Dim psfgaoOut As UInteger = 0
        ' Frees the ID lists of any earlier sequence that was never committed, before pidlFolder
        ' is overwritten.
        FreeList()

        ' SHParseDisplayName returns an HRESULT, where 0 is S_OK.
        If SafeNativeMethods.SHParseDisplayName(folderPath, IntPtr.Zero, pidlFolder, 0, psfgaoOut) = 0 Then
            _folderPath = folderPath
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Add the specified file to the selection list.
    ''' </summary>
    ''' <param name="fileName">a file name.</param>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Public Shared Sub AddFile(ByVal fileName As String)
        Dim psfgaoOut As UInteger = 0
        Dim pidlItem As IntPtr = IntPtr.Zero

        ' Files added before a successful SetFolder, or whose path cannot be parsed, are silently
        ' skipped.
        If Not pidlFolder = IntPtr.Zero Then
            If SafeNativeMethods.SHParseDisplayName(System.IO.Path.Combine(_folderPath, fileName), IntPtr.Zero, pidlItem, 0, psfgaoOut) = 0 Then
                pidlList.Add(pidlItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commit the changes and free the memory allocated for the item list.
    ''' </summary>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Public Shared Sub Commit()
        If Not pidlFolder = IntPtr.Zero Then
            Dim pidlItems As IntPtr() = pidlList.ToArray()
            SafeNativeMethods.SHOpenFolderAndSelectItems(pidlFolder, CUInt(pidlItems.Length), pidlItems, 0)
            ' The caller keeps ownership of the ID lists passed to the shell, so they are freed
            ' here. _folderPath stays set but goes unused until pidlFolder is set again.
            FreeList()
        End If
    End Sub

    Private Shared Sub FreeList()
        If pidlFolder <> IntPtr.Zero Then
            ' ID lists from SHParseDisplayName come from the COM task allocator, hence
            ' FreeCoTaskMem.
            Marshal.FreeCoTaskMem(pidlFolder)
            pidlFolder = IntPtr.Zero
        End If

        For Each pidl As IntPtr In pidlList
            Marshal.FreeCoTaskMem(pidl)
        Next
        pidlList.Clear()
    End Sub
End Class

#Region "Interop"
Friend NotInheritable Class SafeNativeMethods

    <DllImport("shell32.dll", CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SHParseDisplayName(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszName As String, ByVal pbc As IntPtr, ByRef ppidl As IntPtr, ByVal sfgaoIn As UInteger, ByRef psfgaoOut As UInteger) As Integer
    End Function

    <DllImport("shell32.dll", CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SHOpenFolderAndSelectItems(
        ByVal pidlFolder As IntPtr, _
        ByVal cidl As UInteger, _
        <MarshalAs(UnmanagedType.LPArray)> ByVal apidl() As IntPtr, _
        ByVal dwFlags As UInteger) As Integer
    End Function

End Class
#End Region
