Imports System.Runtime.InteropServices

Module mdl_Network
    Public Declare Function NetApiBufferFree Lib "Netapi32.dll" (ByVal lpBuffer As Integer) As Integer
    Public Declare Unicode Function NetServerEnum Lib "Netapi32.dll" (ByVal Servername As Integer, ByVal level As Integer, ByRef buffer As Integer, ByVal PrefMaxLen As Integer, ByRef EntriesRead As Integer, ByRef TotalEntries As Integer, ByVal ServerType As Integer, ByVal DomainName As String, ByRef ResumeHandle As Integer) As Integer
    Private Declare Function NetApiBufferFreePtr Lib "Netapi32.dll" Alias "NetApiBufferFree" (ByVal lpBuffer As IntPtr) As Integer
    Private Declare Unicode Function NetServerEnumPtr Lib "Netapi32.dll" Alias "NetServerEnum" (ByVal Servername As IntPtr, ByVal level As Integer, ByRef buffer As IntPtr, ByVal PrefMaxLen As Integer, ByRef EntriesRead As Integer, ByRef TotalEntries As Integer, ByVal ServerType As Integer, ByVal DomainName As String, ByRef ResumeHandle As Integer) As Integer
    Private Const SV_TYPE_SERVER = &H2 'computer server types
    Public Structure Computer_info_101
        Public Platform_ID As Integer
        <MarshalAs(UnmanagedType.LPWStr)> Public Name As String
        Public Version_Major As Integer
        Public Version_Minor As Integer
        Public Type As Integer
        <MarshalAs(UnmanagedType.LPWStr)> Public Comment As String
    End Structure

    ''' <summary>
    ''' Clears the list, puts this computer's name first, then appends the upper-cased name of every
    ''' server found in each domain under the WinNT provider root.
    ''' </summary>
    Public Function FillAllNetworkComputers(ByRef CMB As ComboBox)
        CMB.Items.Clear()
        CMB.Items.Add(System.Environment.MachineName)
        Dim myDomain As New System.DirectoryServices.DirectoryEntry()

        Try
            ' The children of the "WinNT:" root are the network domains and workgroups, and each
            ' one's name is passed to NetServerEnum.
            myDomain.Path = "WinNT:"
            For Each myDE As System.DirectoryServices.DirectoryEntry In myDomain.Children
                ' An error while listing one domain is caught here, so the loop goes on to the
                ' next domain.
                Try
                    Dim dCI101 As Computer_info_101
                    Dim p101 As IntPtr
                    Dim pComp As IntPtr
                    Dim test As Integer
                    Dim i101 As Integer
                    Dim dc101 As Integer
                    Dim te101 As Integer
                    p101 = IntPtr.Zero
                    ' Level 101 makes the returned buffer an array of Computer_info_101 records, a
                    ' PrefMaxLen of -1 asks for every entry, and dc101 receives the number of
                    ' records read.
                    Dim vr As Integer = NetServerEnumPtr(IntPtr.Zero, 101, p101, -1, dc101, te101, SV_TYPE_SERVER, myDE.Name, test)
                    ' The start address is kept because p101 is advanced while walking the
                    ' records, and the buffer must be freed from its start.
                    Dim bufStart As IntPtr = p101
                    If vr = 0 Then 'namely = ERROR_SUCCESS
                        For i101 = 0 To dc101 - 1 'loop thru comps
                            pComp = p101
                            dCI101 = CType(Marshal.PtrToStructure(pComp, GetType(Computer_info_101)), Computer_info_101)
                            ' Moves to the next record by the size of one structure, so record 2
                            ' starts at bufStart plus twice that size.
                            p101 = New IntPtr(p101.ToInt64() + Marshal.SizeOf(GetType(Computer_info_101)))
                            CMB.Items.Add(dCI101.Name.ToUpper)
                        Next
                    End If
                    ' The buffer is freed whenever one was returned, even if the call did not
                    ' return success.
                    If bufStart <> IntPtr.Zero Then NetApiBufferFreePtr(bufStart)
                Catch
                Finally
                    myDE.Dispose()
                End Try
            Next myDE
        Catch ex As Exception
            MsgBox("Error While Reading Active Directories" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Database SetUp -> NetworkComputer")
        Finally
            myDomain.Dispose()
            myDomain = Nothing
        End Try
    End Function
End Module
