''' <summary>
''' Declares value-type records made only of public fields, with no methods: input and output pairs
''' for each card command, plus key lists, key exchange data, polling and reader-writer settings.
''' Being Structures, they are copied on assignment and when passed ByVal, so a callee changes only
''' its own copy unless the argument is ByRef. With no layout attribute they keep sequential field
''' order, and the runtime aligns each field to its size. Reordering fields therefore changes their
''' offsets and can change a structure's total size.
''' </summary>
Public Structure InputStructureDumb
    '    # Declarations for module level structures.
    Public intTimeOut As Short
    ''' <summary>
    ''' intTimeOut and this count are Short, so each holds -32768 to 32767. With the Integer and
    ''' Byte below, the fields total 9 bytes, which sequential layout pads to 12.
    ''' </summary>
    Public intRetryCount As Short
    Public lngCardCommandPacketData As Integer
    ''' <summary>
    ''' As a Byte, the packet length is capped at 255.
    ''' </summary>
    Public bytCardCommandPacketLength As Byte
End Structure
Public Structure InputStructureMutualAuthentication
    Public lngCardIdm As Integer
    ''' <summary>
    ''' Byte counts such as this hold 0 to 255, and the Integer after this one starts 3 padding
    ''' bytes later.
    ''' </summary>
    Public bytNumberOfAreas As Byte
    Public lngAreaCodeList As Integer
    Public bytNumberOfServices As Byte
    Public lngServiceCodeList As Integer
    Public lngGroupServiceKey As Integer
    Public lngUserServiceKey As Integer
End Structure

Public Structure InputStructureReadBlock
    ''' <summary>
    ''' At 1 byte, 3 padding bytes and 4 bytes, this structure measures 8 bytes rather than 5.
    ''' </summary>
    Public bytNumberOfBlocks As Byte
    Public lngBlockList As Integer
End Structure

Public Structure InputStructureReadBlockWithoutEncryption
    Public lngCardIdm As Integer
    Public bytNumberOfServices As Byte
    Public lngServiceCodeList As Integer
    Public bytNumberOfBlocks As Byte
    Public lngBlockList As Integer
End Structure

Public Structure InputStructureRequestService
    Public lngCardIdm As Integer
    Public bytNumberOfServices As Byte
    Public lngServiceCodeList As Integer
End Structure

Public Structure InputStructureRequestSystemCode
    Public lngCardIdm As Integer
End Structure

Public Structure InputStructureSearchServiceCode
    Public lngBufferSizeOfAreaCodes As Integer
    Public lngBufferSizeOfServiceCodes As Integer
    ''' <summary>
    ''' The offset is a Short, limited to -32768 to 32767, while the two buffer sizes are full
    ''' Integers.
    ''' </summary>
    Public intOffsetOfAreaServiceIndex As Short
End Structure

Public Structure InputStructureWriteBlock
    Public bytNumberOfBlocks As Byte
    Public lngBlockList As Integer
    Public lngBlockData As Integer
End Structure

Public Structure InputStructureWriteBlockWithoutEncryption
    Public lngCardIdm As Integer
    Public bytNumberOfServices As Byte
    Public lngServiceCodeList As Integer
    Public bytNumberOfBlocks As Byte
    Public lngBlockList As Integer
    Public lngBlockData As Integer
End Structure

Public Structure OutputStructureDumb
    Public lngCardResponsePacketData As Integer
    Public lngCardResponsePacketLength As Integer
End Structure

Public Structure OutputStructureMutualAuthentication
    Public lngResultCode As Integer
    Public lngIdi As Integer
    Public lngPmi As Integer
    Public lngIdt As Integer
End Structure

Public Structure OutputStructureReadBlock
    Public lngStatusFlag1 As Integer
    Public lngStatusFlag2 As Integer
    ''' <summary>
    ''' Result counts in these output structures are Integer, so unlike the Byte counts of the input
    ''' structures they are not capped at 255.
    ''' </summary>
    Public lngResultNumberOfBlocks As Integer
    Public lngBlockData As Integer
End Structure

''' <summary>
''' It has the same fields in the same order as OutputStructureReadBlock, but it is a separate type,
''' so one cannot be assigned to the other without copying field by field.
''' </summary>
Public Structure OutputStructureReadBlockWithoutEncryption
    Public lngStatusFlag1 As Integer
    Public lngStatusFlag2 As Integer
    Public lngResultNumberOfBlocks As Integer
    Public lngBlockData As Integer
End Structure

Public Structure OutputStructureRequestService
    Public lngResultNumberOfServices As Integer
    Public lngServiceKeyVersionList As Integer
End Structure

Public Structure OutputStructureRequestSystemCode
    ''' <summary>
    ''' Unlike most output counts here, this one is a Byte, capped at 255.
    ''' </summary>
    Public bytNumberOfSystemCodes As Byte
    Public lngSystemCodeList As Integer
End Structure

Public Structure OutputStructureSearchServiceCode
    Public lngNumberOfServiceCodes As Integer
    Public lngServiceCodeList As Integer
    Public lngNumberOfAreaCodes As Integer
    Public lngAreaCodeList As Integer
    Public lngEndServiceCodeList As Integer
End Structure

Public Structure OutputStructureWriteBlock
    Public lngStatusFlag1 As Integer
    Public lngStatusFlag2 As Integer
End Structure

Public Structure OutputStructureWriteBlockWithoutEncryption
    Public lngStatusFlag1 As Integer
    Public lngStatusFlag2 As Integer
End Structure

Public Structure StructureAccessKey
    Public lngGroupServiceKey As Integer
    Public lngUserServiceKey As Integer
End Structure

Public Structure StructureAppendKeyList
    Public bytAppendFlag As Byte
    Public lngGroupServiceKey As Integer
    Public lngUserServiceKey As Integer
    Public bytNumberOfAreaKeys As Byte
    Public lngAreaKeyList As Integer
    Public bytNumberOfServiceKeys As Byte
    Public lngServiceKeyList As Integer
End Structure
''' <summary>
''' It matches StructureAppendKeyList in type and order, and only the two list field names differ.
''' </summary>
Public Structure StructureAppendKeyList2
    Public bytAppendFlag As Byte
    Public lngGroupServiceKey As Integer
    Public lngUserServiceKey As Integer
    Public bytNumberOfAreaKeys As Byte
    Public lngAreaKeyList2 As Integer
    Public bytNumberOfServiceKeys As Byte
    Public lngServiceKeyList2 As Integer
End Structure
Public Structure StructureCardInformation
    ''' <summary>
    ''' IntPtr is 4 bytes in a 32-bit process and 8 in a 64-bit one, so this structure is 8 or 16
    ''' bytes depending on the process.
    ''' </summary>
    Public lngCardIdm As IntPtr
    Public lngCardPmm As IntPtr
End Structure

Public Structure StructureKeyExchangeInformation
    Public lngKeyExchangeInformation1 As Integer
    Public lngKeyExchangeInformation2 As Integer
End Structure

Public Structure StructureKeyExchangeInformationForType2
    Public lngResultCode As Integer
    Public lngKeyExchangeInformation1 As Integer
    Public lngKeyExchangeInformation2 As Integer
End Structure

Public Structure StructureKeyInformation
    Public lngOldKey As Integer
    Public lngNewKey As Integer
    Public lngNewKeyVersion As Integer
    Public lngParentKey As Integer
End Structure

Public Structure StructureKeyInformationForType2
    ''' <summary>
    ''' This leading Byte is followed by 3 padding bytes before lngOldKey. Apart from it and the two
    ''' interval fields, the fields repeat StructureKeyInformation.
    ''' </summary>
    Public bytPackageKind As Byte
    Public lngOldKey As Integer
    Public lngNewKey As Integer
    Public lngNewKeyVersion As Integer
    Public lngParentKey As Integer
    Public lngIntervalKeyExchangeInformation1 As Integer
    Public lngIntervalKeyExchangeInformation2 As Integer
End Structure

Public Structure StructureKeyList
    Public lngSystemKey As Integer
    Public lngArea0000Key As Integer
    Public bytNumberOfAreaKeys As Byte
    Public lngAreaKeyList As Integer
    Public bytNumberOfServiceKeys As Byte
    Public lngServiceKeyList As Integer
End Structure

Public Structure StructurePolling
    ''' <summary>
    ''' An IntPtr followed by a Byte pads to 8 bytes in a 32-bit process and 16 in a 64-bit one.
    ''' </summary>
    Public lngSystemCode As IntPtr
    Public bytTimeSlot As Byte
End Structure

Public Structure StructureReaderWriterMode
    ''' <summary>
    ''' String is a reference type, so copying this structure shares the same immutable port-name
    ''' string.
    ''' </summary>
    Public strPortName As String
    Public lngBardRate As Integer
    Public bytEncryptionMode As Byte
    Public lngKar As Integer
    Public lngKbr As Integer
End Structure

Public Structure StructureReaderWriterModeWithoutEncryption
    ''' <summary>
    ''' It keeps only the port and rate fields of StructureReaderWriterMode, without the encryption
    ''' mode and the two Integer fields after it.
    ''' </summary>
    Public strPortName As String
    Public lngBardRate As Integer
End Structure

Public Structure StructureResultAccessKey
    Public lngResultGroupServiceKey As Integer
    Public lngResultUserServiceKey As Integer
End Structure
