Imports System.Runtime.InteropServices
Module Module1
    Private Const FILE_DEVICE_HAL As Integer = &H101
    Private Const METHOD_BUFFERED As Integer = &H0
    Private Const FILE_ANY_ACCESS As Integer = &H0

    Private Declare Function KernelIoControl Lib "CoreDll.dll" Alias _
       "KernelIoControl" (ByVal dwIoControlCode As Int32, ByVal lpInBuf _
      As IntPtr, ByVal nInBufSize As Int32, ByVal lpOutBuf As IntPtr, _
      ByVal nOutBufSize As Int32, ByRef lpBytesReturned As Int32) As Int32

    ''' <summary>
    ''' Reboots immediately on start, with no prompt.
    ''' </summary>
    Sub Main()
        ReBootCE()
    End Sub

    Private Function CTL_CODE(ByVal DeviceType As Int32, ByVal Func As _
       Int32, ByVal Method As Int32, ByVal Access As Int32) As Int32
        ' Packs device<<16, access<<14, function<<2, method; HAL, 15, 0, 0 gives &H0101003C.
        Return ((DeviceType) << 16) Or ((Access) << 14) Or _
        ((Func) << 2) Or (Method)
    End Function

    Public Function ReBootCE() As Int32
        ' Reboot Pocket PC using KernelIoControl 
        ' Call ReBootCE to reboot your pocket pc 

        Dim bytesReturned As Int32

        Dim ioControlCode As Int32
        ' Both buffers are null with zero size; bytesReturned only receives the returned byte count.
        ioControlCode = CTL_CODE(FILE_DEVICE_HAL, 15, METHOD_BUFFERED, FILE_ANY_ACCESS)

        ' Control code 15 to Device HAL 
        Return (KernelIoControl(ioControlCode, System.IntPtr.Zero, 0, System.IntPtr.Zero, _
          0, bytesReturned))

    End Function
End Module
