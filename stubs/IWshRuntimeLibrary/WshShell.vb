' Stand-in for the Windows Script Host shortcut object (IWshRuntimeLibrary, a COM library that
' cannot be had off Windows). Only the members the program calls: WshShell.CreateShortcut and the
' IWshShortcut properties and Save. Save writes a plain text file holding the shortcut's values at
' its path. Both objects pass as COM objects, so Marshal.FinalReleaseComObject accepts them.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes

''' <summary>
''' A ComImport class: instances of classes derived from it are COM objects to the runtime.
''' </summary>
<ComImport, Guid("5E8B2F1C-3C43-4B8C-9F5A-6D1E2A7B9C10")>
Public Class WshComObject
End Class

Public Class WshShell
    Inherits WshComObject

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(AddressOf MinimalUnknown.Create)
    End Sub

    Public Function CreateShortcut(pathLink As String) As IWshShortcut
        Return New IWshShortcut With {.FullName = pathLink}
    End Function
End Class

Public Class IWshShortcut
    Inherits WshComObject

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(AddressOf MinimalUnknown.Create)
    End Sub

    Public Property FullName As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property WindowStyle As Integer
    Public Property Description As String
    Public Property IconLocation As String

    Public Sub Save()
        File.WriteAllLines(FullName, {
            "TargetPath=" & TargetPath,
            "WorkingDirectory=" & WorkingDirectory,
            "WindowStyle=" & WindowStyle,
            "Description=" & Description,
            "IconLocation=" & IconLocation})
    End Sub
End Class

''' <summary>
''' The unmanaged IUnknown that the runtime aggregates each object with: QueryInterface answers
''' IUnknown only, AddRef and Release keep a count and free the block at zero.
''' </summary>
Friend Module MinimalUnknown
    Private Delegate Function QueryInterfaceProc(this As IntPtr, ByRef iid As Guid, ByRef ppv As IntPtr) As Integer
    Private Delegate Function RefCountProc(this As IntPtr) As Integer

    Private ReadOnly IUnknownId As New Guid("00000000-0000-0000-C000-000000000046")
    Private ReadOnly QueryInterfaceFn As QueryInterfaceProc = AddressOf QueryInterface
    Private ReadOnly AddRefFn As RefCountProc = AddressOf AddRef
    Private ReadOnly ReleaseFn As RefCountProc = AddressOf Release
    Private ReadOnly VTable As IntPtr = MakeVTable()

    Private Function MakeVTable() As IntPtr
        Dim table As IntPtr = Marshal.AllocHGlobal(3 * IntPtr.Size)
        Marshal.WriteIntPtr(table, 0, Marshal.GetFunctionPointerForDelegate(QueryInterfaceFn))
        Marshal.WriteIntPtr(table, IntPtr.Size, Marshal.GetFunctionPointerForDelegate(AddRefFn))
        Marshal.WriteIntPtr(table, 2 * IntPtr.Size, Marshal.GetFunctionPointerForDelegate(ReleaseFn))
        Return table
    End Function

    ''' <summary>A block of the vtable pointer followed by the reference count, which starts at 1.</summary>
    Friend Function Create(aggregator As IntPtr) As IntPtr
        Dim unknown As IntPtr = Marshal.AllocHGlobal(2 * IntPtr.Size)
        Marshal.WriteIntPtr(unknown, VTable)
        Marshal.WriteInt32(unknown, IntPtr.Size, 1)
        Return unknown
    End Function

    Private Function QueryInterface(this As IntPtr, ByRef iid As Guid, ByRef ppv As IntPtr) As Integer
        If iid <> IUnknownId Then
            ppv = IntPtr.Zero
            Return &H80004002    ' E_NOINTERFACE
        End If
        ppv = this
        AddRef(this)
        Return 0
    End Function

    Private Function AddRef(this As IntPtr) As Integer
        Dim count As Integer = Marshal.ReadInt32(this, IntPtr.Size) + 1
        Marshal.WriteInt32(this, IntPtr.Size, count)
        Return count
    End Function

    Private Function Release(this As IntPtr) As Integer
        Dim count As Integer = Marshal.ReadInt32(this, IntPtr.Size) - 1
        Marshal.WriteInt32(this, IntPtr.Size, count)
        If count = 0 Then Marshal.FreeHGlobal(this)
        Return count
    End Function
End Module
