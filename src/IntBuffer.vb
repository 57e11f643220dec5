''' <summary>
''' Holds a private integer array field and a constant size of 1024.
''' </summary>
Class IntBuffer
    Private Const BufferSize As Integer = 1024
    Private buffer() As Integer

End Class
