''' <summary>
''' The module's settings image: 32768 bytes, 512 blocks of 64. Block n starts at byte n * 64;
''' Form1.WriteIntoButler and ReadFrombutler give the block map.
''' </summary>
Public Class eeprom

    Private image(32767) As Byte

    ''' <summary>
    ''' The whole image, as saved to and loaded from a .bin file.
    ''' </summary>
    Public Property bytes As Byte()
        Get
            Return image
        End Get
        Set(ByVal value As Byte())
            image = value
        End Set
    End Property

    ''' <summary>
    ''' Gets a copy of block n; setting it copies the first 64 bytes given into block n.
    ''' </summary>
    Default Public Property Item(ByVal n As Integer) As Byte()
        Get
            Dim block(63) As Byte
            Array.Copy(image, n * 64, block, 0, 64)
            Return block
        End Get
        Set(ByVal value As Byte())
            Array.Copy(value, 0, image, n * 64, 64)
        End Set
    End Property

End Class
