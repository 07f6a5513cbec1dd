Option Explicit On

Imports System.Runtime.InteropServices

Module UserHasAdminRights
    'Returns true if the current user has administrator-level rights, 
    '  or False if not
    'Uses the Service Control Manager (SCM) class for this test
    'Advantage:   Code can impersonate an Admin user and function OK
    'Disadvantage:   Slow and will become a headache if Microsoft changes the SCM code
    'Example of usage:
    '  If HasAdminRights() Then...

    Private Const os_GENERIC_READ As Integer = &H80000000
    Private Const os_GENERIC_WRITE As Integer = &H40000000
    Private Const os_GENERIC_EXECUTE As Integer = &H20000000

    <DllImport("advapi32.dll", EntryPoint:="OpenSCManagerA", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Function os_OpenSCManager(<MarshalAs(UnmanagedType.VBByRefStr)>
         ByRef lpMachineName As String,
         <MarshalAs(UnmanagedType.VBByRefStr)>
         ByRef lpDatabaseName As String,
         ByVal dwDesiredAccess As Integer) As IntPtr

    End Function

    <DllImport("advapi32.dll", EntryPoint:="CloseServiceHandle", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Function os_CloseServiceHandle(ByVal hSCObject As IntPtr) As Integer
    End Function

    Public Function HasAdminRights() As Boolean
        'Returns TRUE if the user has Administrator rights,
        '  or returns FALSE if not

        Dim lpMachineName As String  'computer name (local computer name if a null string)
        Dim lpDatabaseName As String 'SCM database name or a null string (uses the default SCM database)
        Dim hSCManager As IntPtr

        ' Both names stay Nothing, so the local computer and its default SCM database are opened.
        ' Asking for write access as well as read and execute is what makes the call fail for
        ' non-administrators.
        hSCManager = os_OpenSCManager(lpMachineName, lpDatabaseName, os_GENERIC_READ Or os_GENERIC_WRITE Or os_GENERIC_EXECUTE)

        ' A nonzero handle means access was granted and must be closed. Zero means failure for any
        ' reason and is reported as no rights.
        If hSCManager <> IntPtr.Zero Then
            'User has Administrator rights
            os_CloseServiceHandle(hSCManager)

            HasAdminRights = True
        Else
            HasAdminRights = False
        End If

    End Function

End Module
