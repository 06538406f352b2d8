' Declares entry points into the native felica_for_vb.dll, which drives a FeliCa card
' reader/writer, and holds pinned handles for card-related buffers. Felica contains only
' signatures: each call marshals its arguments, mostly structures passed by reference, into the
' native function and returns that function's Byte status. FelicaHandle keeps three shared
' GCHandle fields and releases whichever of them are currently allocated.
Imports SafetyManager6.Define
Imports System.Runtime.InteropServices

''' <summary>
''' Every function body is empty because DllImport binds it to the export named in EntryPoint.
''' ExactSpelling makes the runtime look up that name only, without trying A/W-suffixed variants.
''' SetLastError lets Marshal.GetLastWin32Error read the OS error code after a call.
''' </summary>
Public Class Felica
#Region " ライブラリの初期化 "

    <DllImport("felica_for_vb.dll", EntryPoint:="initialize_library", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function InitializeLibrary() As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="dispose_library", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function DisposeLibrary() As Byte
    End Function
    ''' <summary>
    ''' A ByRef Byte is marshalled as a pointer to one byte, so the native side receives an address
    ''' to write into rather than a managed array or string.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="get_version_information", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function GetVersionInformation(ByRef bytVersionInformation As Byte) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="get_copyright_information", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function GetCopyrightInformation(ByRef bytCopyrightInformation As Byte) As Byte
    End Function

#End Region

#Region " Reader/Writerの制御 "

    ''' <summary>
    ''' Despite its name, this parameter is a ByRef Byte. The native code therefore gets a byte
    ''' address, and the Ansi CharSet plays no part because no String is passed.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="set_reader_writer_control_library", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function SetReaderWriterControlLibrary(ByRef strLibraryFileName As Byte) As Byte
    End Function
    ''' <summary>
    ''' The structure is passed by reference, so the native side works on a pointer to its
    ''' marshalled layout and can read or fill its fields.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="open_reader_writer", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function OpenReaderWriter(ByRef udtReaderWriterMode As StructureReaderWriterMode) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="close_reader_writer", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function CloseReaderWriter() As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="open_reader_writer_without_encryption", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function OpenReaderWriterWithoutEncryption(ByRef udtReaderWriterModeWithoutEncryption As StructureReaderWriterModeWithoutEncryption) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="open_reader_writer_auto", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function OpenReaderWriterAuto() As Byte
    End Function
    ''' <summary>
    ''' A ByRef Boolean uses the default 4-byte Win32 BOOL marshalling, so the native function
    ''' writes a BOOL that arrives here as True or False.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="reader_writer_is_alive", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function ReaderWriterIsAlive(ByRef bAliveFlag As Boolean) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="reader_writer_is_open", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function ReaderWriterIsOpen(ByRef bOpenFlag As Boolean) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="get_reader_writer_mode", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function GetReaderWriterMode(ByRef udtReaderWriterMode As StructureReaderWriterMode) As Byte
    End Function

#End Region

#Region " ポーリング "

    ''' <summary>
    ''' The native side can report how many cards it found through bytNumberOfCards. Card details
    ''' come back in the single structure passed as udtCardInformation.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="polling_and_get_card_information", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function PollingAndGetCardInformation(ByRef udtPolling As StructurePolling, ByRef bytNumberOfCards As Byte, ByRef udtCardInformation As StructureCardInformation) As Byte
    End Function

#End Region

#Region " ポーリングコマンドセットの実行 "

    <DllImport("felica_for_vb.dll", EntryPoint:="polling_and_request_service", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function PollingAndRequestService(ByRef polling As StructurePolling, ByRef udtInputRequestService As InputStructureRequestService, ByRef udtCardInformation As StructureCardInformation, ByRef udtOutputRequestService As OutputStructureRequestService) As Byte
    End Function

#End Region

#Region " エラー情報の取得 "

    ''' <summary>
    ''' Fills two Integers, one for the FeliCa-side error type and one for the reader/writer-side
    ''' error type, so a caller can tell which layer failed after a non-success status.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="get_last_error_types", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function GetLastErrorTypes(ByRef lngFeliCaErrorType As Integer, ByRef lngRwErrorType As Integer) As Byte
    End Function

#End Region

#Region " Write Without Encryptionコマンド "

    ''' <summary>
    ''' Follows the pattern of pairing an input structure, which describes the request, with an
    ''' output structure that the native side fills with the result.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="write_block_without_encryption", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function WriteBlockWithoutEncryption(ByRef udtInputWriteBlockWithoutEncryption As InputStructureWriteBlockWithoutEncryption, ByRef udtOutputWriteBlockWithoutEncryption As OutputStructureWriteBlockWithoutEncryption) As Byte
    End Function

#End Region

#Region " Read Without Encryptionコマンド "

    <DllImport("felica_for_vb.dll", EntryPoint:="read_block_without_encryption", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function ReadBlockWithoutEncryption(ByRef udtInputReadBlockWithoutEncryption As InputStructureReadBlockWithoutEncryption, ByRef udtOutputReadBlockWithoutEncryption As OutputStructureReadBlockWithoutEncryption) As Byte
    End Function

#End Region

#Region " ポーリングコマンドセットの実行２ "

    ''' <summary>
    ''' Polls and searches service codes in one native call. It shares the polling and
    ''' card-information structures with the other polling command sets.
    ''' </summary>
    <DllImport("felica_for_vb.dll", EntryPoint:="polling_and_search_service_code", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function PollingAndSearchServiceCode(ByRef udtPolling As StructurePolling, ByRef udtInputSearchServiceCode As InputStructureSearchServiceCode, ByRef udtCardInformation As StructureCardInformation, ByRef udtOutputSearchServiceCode As OutputStructureSearchServiceCode) As Byte
    End Function
    <DllImport("felica_for_vb.dll", EntryPoint:="polling_and_request_system_code", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function PollingAndRequestSystemCode(ByRef udtPolling As StructurePolling, ByRef udtInputRequestSystemCode As InputStructureRequestSystemCode, ByRef udtCardInformation As StructureCardInformation, ByRef udtOutputRequestSystemCode As OutputStructureRequestSystemCode) As Byte
    End Function

#End Region

#Region " その他のコマンド "

    <DllImport("felica_for_vb.dll", EntryPoint:="dumb", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
     Public Shared Function Dumb(ByRef udtInputDumb As InputStructureDumb, ByRef udtOutputDumb As OutputStructureDumb) As Byte
    End Function

#End Region

End Class

''' <summary>
''' GCHandle is a structure, so each field starts unallocated until code elsewhere allocates a
''' handle into it.
''' </summary>
Public Class FelicaHandle

    Public Shared gchSystemCode As GCHandle                                                                         'システムコード
    Public Shared gchCardIdm As GCHandle                                                                            'カードＩＤｍ
    Public Shared gchCardPmm As GCHandle                                                                            'カードＰｍｍ

    ''' <summary>
    ''' IsAllocated is checked before each Free because Free on an unallocated handle throws
    ''' InvalidOperationException. Free clears the shared field itself, so a second call to
    ''' FreeHandle skips all three handles.
    ''' </summary>
    Public Shared Sub FreeHandle()
        'システムコード解放
        If gchSystemCode.IsAllocated = True Then
            gchSystemCode.Free()
        End If
        'カードＩＤｍ解放
        If gchCardIdm.IsAllocated = True Then
            gchCardIdm.Free()
        End If
        'カードＰｍｍ解放
        If gchCardPmm.IsAllocated = True Then
            gchCardPmm.Free()
        End If
    End Sub

End Class
