Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace HidDeviceInterop
''' <summary>
''' Declare functions without an Ansi or Unicode modifier default to Ansi, so the strings returned
''' by the string calls are marshalled as ANSI text.
''' </summary>
Module HidNative

#Region "Structures"

    'The following HidCaps structure holds the values returned by the HID_Lib_GetCaps() 
    ' function. These values specify attributes of the HID device as well as the length of each 
    ' type of report available from the device.
    Friend Structure HidCaps
        '-----------------------------------------------------------------
        '                   Top Level Collection
        '-----------------------------------------------------------------
        Friend Usage As Short      'This is an application-defined Usage ID that 
        'specifies that application for which a HID device will be used
        Friend UsagePage As Short      'This is an application-defined Usage Page value that specifies which 
        'usage page has been used in the top-level collection
        '-----------------------------------------------------------------
        '                  Report Lengths
        '-----------------------------------------------------------------
        'These values are in bytes, and the actual length of each report must be less than
        'or equal to the value.
        Friend InputReportByteLength As Short
        Friend OutputReportByteLength As Short
        Friend FeatureReportByteLength As Short
        ''' <summary>
        ''' The structure is laid out sequentially, and SizeConst fixes this array at 17 Shorts (34
        ''' bytes) in place. Every field after it depends on that count for its offset, so the count
        ''' and the field order must not change.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)>
        Friend Reserved() As Short     'Reserved by Microsoft
        '-----------------------------------------------------------------
        '               Collection Information
        '-----------------------------------------------------------------
        'The number of Link Collection Nodes, including the first node.
        Friend NumberLinkCollectionNodes As Short
        '-----------------------------------------------------------------
        '                  Input Report Information
        '-----------------------------------------------------------------
        Friend NumberInputButtonCaps As Short
        Friend NumberInputValueCaps As Short
        Friend NumberInputDataIndices As Short
        '-----------------------------------------------------------------
        '                  Output Report Information
        '-----------------------------------------------------------------
        Friend NumberOutputButtonCaps As Short
        Friend NumberOutputValueCaps As Short
        Friend NumberOutputDataIndices As Short
        '-----------------------------------------------------------------
        '                  Feature Report Information
        '-----------------------------------------------------------------
        Friend NumberFeatureButtonCaps As Short
        Friend NumberFeatureValueCaps As Short
        Friend NumberFeatureDataIndices As Short
    End Structure

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Alias names the exported function, so the VB name can change but the Alias and the argument
    ''' order and types must stay as declared. DeviceTest takes the same arguments as OpenDevice.
    ''' </summary>
    Declare Function DeviceTest Lib "HID_Lib_Plus.dll" Alias "HID_DeviceTest" (ByVal vendorId As Integer, ByVal productId As Integer, ByVal board As Short, ByVal p3 As Short) As Integer
    Declare Function OpenDevice Lib "HID_Lib_Plus.dll" Alias "HID_OpenDevice" (ByVal vendorId As Integer, ByVal productId As Integer, ByVal board As Short, ByVal p3 As Short) As Integer
    Declare Function CloseDevice Lib "HID_Lib_Plus.dll" Alias "HID_CloseDevice" (ByVal handle As Integer) As Integer
    ''' <summary>
    ''' A ByVal Byte array is passed as a pointer to its first element, so bytes written by the
    ''' native side appear in the caller's array. The array must be allocated before the call.
    ''' </summary>
    Declare Function ReadDevice Lib "HID_Lib_Plus.dll" Alias "HID_ReadDevice" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    Declare Function WriteDevice Lib "HID_Lib_Plus.dll" Alias "HID_WriteDevice" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    ''' <summary>
    ''' The array is passed ByVal here and in SetOutputReport, as in the other read and write calls,
    ''' so the native side gets a pointer to the report bytes.
    ''' </summary>
    Declare Function GetInputReport Lib "HID_Lib_Plus.dll" Alias "HID_GetInputReport" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    Declare Function SetOutputReport Lib "HID_Lib_Plus.dll" Alias "HID_SetOutputReport" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    Declare Function SetFeature Lib "HID_Lib_Plus.dll" Alias "HID_SetFeature" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    Declare Function GetFeature Lib "HID_Lib_Plus.dll" Alias "HID_GetFeature" (ByVal handle As Integer, ByVal report() As Byte, ByVal length As Integer) As Integer
    Declare Function GetNumInputBuffers Lib "HID_Lib_Plus.dll" Alias "HID_GetNumInputBuffers" (ByVal handle As Integer) As Integer
    Declare Function HidLibGetCaps Lib "HID_Lib_Plus.dll" Alias "HID_Lib_GetCaps" (ByVal handle As Integer, ByRef caps As HidCaps) As Integer
    Declare Function GetManufacturerString Lib "HID_Lib_Plus.dll" Alias "HID_GetManufacturerString" (ByVal handle As Integer) As String
    Declare Function GetProductString Lib "HID_Lib_Plus.dll" Alias "HID_GetProductString" (ByVal handle As Integer) As String
    Declare Function GetSerialNumberString Lib "HID_Lib_Plus.dll" Alias "HID_GetSerialNumberString" (ByVal handle As Integer) As String
#End Region

End Module
End Namespace
