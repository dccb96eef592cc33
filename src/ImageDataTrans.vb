' Keeps a managed byte buffer and copies its contents to and from unmanaged memory with
' Marshal.Copy, or to and from other byte arrays with Array.Copy. The sized constructor, Create
' and the copy-in methods set the buffer's size, and the copy-in methods reallocate only when the
' incoming length differs. Copy-out methods transfer the whole buffer length, so a destination
' must hold at least that many bytes. Release and Dispose swap in an empty array rather than
' Nothing.
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Imaging.PixelFormat

Class ImageDataTrans
#Region "Private Members"
    Private mBuffer() As Byte
    Private mPointer As IntPtr
#End Region

#Region "Construction and Destructon"
    Public Sub New()

    End Sub

    Public Sub New(ByVal size As Integer)
        mBuffer = New Byte(-1) {}
        mPointer = IntPtr.Zero

        ' ReDim takes an upper index, hence size - 1; for example size 4 gives indices 0 to 3,
        ' four zeroed bytes, and size 0 gives an empty array.
        ReDim mBuffer(size - 1)
    End Sub

    Public Sub Finalize()
        Me.Dispose()

        MyBase.Finalize()
    End Sub
#End Region

#Region "Public Function"
    ''' <summary>
    ''' 创建字节数组并初始化为0
    ''' </summary>
    ''' <param name="size">创建的字节数组大小</param>
    Public Sub Create(ByVal size As Integer)
        Release()

        ReDim mBuffer(size - 1)
    End Sub

    Public Sub CopyFromMemory(ByVal ptr As IntPtr, ByVal size As Integer)
        If ptr = IntPtr.Zero Then
            Throw New ArgumentNullException("ptr")
        End If

        If mBuffer Is Nothing OrElse mBuffer.Length <> size Then
            ReDim mBuffer(size - 1)
        End If

        Copy(ptr, mBuffer, 0, mBuffer.Length)
    End Sub

    Public Sub CopyFromMemory(ByVal data As Byte())
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If

        If mBuffer Is Nothing OrElse mBuffer.Length <> data.Length Then
            ReDim mBuffer(data.Length - 1)
        End If

        Array.Copy(data, mBuffer, mBuffer.Length)
    End Sub

    Public Sub CopyToMemory(ByVal ptr As IntPtr)
        If ptr = IntPtr.Zero Then
            Throw New ArgumentNullException("ptr")
        End If

        ' The buffer is Nothing only after the parameterless constructor with no sizing call
        ' since; after Release it is empty, so zero bytes are copied.
        If mBuffer Is Nothing Then
            Return
        End If

        Copy(mBuffer, 0, ptr, mBuffer.Length)
    End Sub

    Public Sub CopyToMemory(ByVal data() As Byte)
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If

        If mBuffer Is Nothing Then
            Return
        End If

        Array.Copy(mBuffer, data, mBuffer.Length)
    End Sub

    ''' <summary>
    ''' 释放数组
    ''' </summary>
    Public Sub Release()
        mBuffer = New Byte(-1) {}
    End Sub

    Public Sub Dispose()
        Release()
    End Sub

#End Region
End Class
