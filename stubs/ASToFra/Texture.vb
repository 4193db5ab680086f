' Stand-in for ASToFra.Texture.Object / .Texture.Reader (texture reading): AllTextureReader reads the header of a
' BMP or DDS file; DdsLoader decodes a DDS (DXT1/DXT3/DXT5 or uncompressed, top mip level) into a Bitmap.
' ColorDepthbit of a DXT texture is its compressed size per pixel: 4 bit for DXT1, 8 bit for DXT3/DXT5.

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace ASToFra.Texture.Object

    Public Interface ITextureCache
    End Interface

    Public Class TextureCache
        Implements ITextureCache

        Public Sub New(reader As ASToFra.Texture.Reader.AllTextureReader, loader As DdsLoader, searcher As TextureSearcher)
        End Sub
    End Class

    Public Class TextureSearcher
    End Class

    Public Class DdsLoader

        Private Const DDPF_ALPHAPIXELS As Integer = &H1
        Private Const DDPF_FOURCC As Integer = &H4

        ' Decodes the top mip level of a DDS file: DXT1, DXT3, DXT5, or uncompressed pixels described by the bit masks.
        Public Function Load(fileName As String) As Bitmap
            Dim data = File.ReadAllBytes(fileName)
            Dim height = BitConverter.ToInt32(data, 12)
            Dim width = BitConverter.ToInt32(data, 16)
            Dim pfFlags = BitConverter.ToInt32(data, 80)
            Dim fourCC = Text.Encoding.ASCII.GetString(data, 84, 4)
            Dim pixels(width * height - 1) As Integer

            If (pfFlags And DDPF_FOURCC) <> 0 Then
                If fourCC <> "DXT1" AndAlso fourCC <> "DXT3" AndAlso fourCC <> "DXT5" Then Throw New NotSupportedException("DDS format " & fourCC & " is not supported")
                DecodeBlocks(data, fourCC, width, height, pixels)
            Else
                Dim bytesPerPixel = BitConverter.ToInt32(data, 88) \ 8
                Dim hasAlpha = (pfFlags And DDPF_ALPHAPIXELS) <> 0
                For i = 0 To pixels.Length - 1
                    Dim v As UInteger = 0
                    For k = 0 To bytesPerPixel - 1
                        v = v Or (CUInt(data(128 + i * bytesPerPixel + k)) << (8 * k))
                    Next
                    Dim a = If(hasAlpha, Channel(v, BitConverter.ToUInt32(data, 104)), 255)
                    pixels(i) = Argb(a, Channel(v, BitConverter.ToUInt32(data, 92)), Channel(v, BitConverter.ToUInt32(data, 96)), Channel(v, BitConverter.ToUInt32(data, 100)))
                Next
            End If

            Dim bmp As New Bitmap(width, height, PixelFormat.Format32bppArgb)
            Dim bits = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            For y = 0 To height - 1
                Marshal.Copy(pixels, y * width, IntPtr.Add(bits.Scan0, y * bits.Stride), width)
            Next
            bmp.UnlockBits(bits)
            Return bmp
        End Function

        ' 4x4 blocks from byte 128 on: DXT1 = 8 bytes of colour; DXT3 = 8 bytes of 4-bit alpha + colour; DXT5 = 8 bytes of interpolated alpha + colour.
        Private Shared Sub DecodeBlocks(data As Byte(), fourCC As String, width As Integer, height As Integer, pixels As Integer())
            Dim pos = 128
            For by = 0 To (height + 3) \ 4 - 1
                For bx = 0 To (width + 3) \ 4 - 1
                    Dim alphas(15) As Integer
                    Dim colorPos = pos
                    If fourCC = "DXT3" Then
                        For i = 0 To 15
                            alphas(i) = ((data(pos + i \ 2) >> (4 * (i Mod 2))) And &HF) * 17
                        Next
                        colorPos = pos + 8
                    ElseIf fourCC = "DXT5" Then
                        Dim a0 As Integer = data(pos), a1 As Integer = data(pos + 1)
                        Dim table(7) As Integer
                        table(0) = a0
                        table(1) = a1
                        If a0 > a1 Then
                            For k = 2 To 7
                                table(k) = ((8 - k) * a0 + (k - 1) * a1) \ 7
                            Next
                        Else
                            For k = 2 To 5
                                table(k) = ((6 - k) * a0 + (k - 1) * a1) \ 5
                            Next
                            table(6) = 0
                            table(7) = 255
                        End If
                        Dim alphaBits As ULong = 0
                        For i = 0 To 5
                            alphaBits = alphaBits Or (CULng(data(pos + 2 + i)) << (8 * i))
                        Next
                        For i = 0 To 15
                            alphas(i) = table(CInt((alphaBits >> (3 * i)) And 7UL))
                        Next
                        colorPos = pos + 8
                    Else
                        For i = 0 To 15
                            alphas(i) = 255
                        Next
                    End If

                    Dim c0 = BitConverter.ToUInt16(data, colorPos)
                    Dim c1 = BitConverter.ToUInt16(data, colorPos + 2)
                    Dim indices = BitConverter.ToUInt32(data, colorPos + 4)
                    Dim r(3), g(3), b(3) As Integer
                    r(0) = (c0 >> 11) * 255 \ 31 : g(0) = ((c0 >> 5) And 63) * 255 \ 63 : b(0) = (c0 And 31) * 255 \ 31
                    r(1) = (c1 >> 11) * 255 \ 31 : g(1) = ((c1 >> 5) And 63) * 255 \ 63 : b(1) = (c1 And 31) * 255 \ 31
                    ' DXT1 with c0 <= c1 has three colours and a transparent black; DXT3/DXT5 always use four colours.
                    Dim fourColors = c0 > c1 OrElse fourCC <> "DXT1"
                    If fourColors Then
                        r(2) = (2 * r(0) + r(1)) \ 3 : g(2) = (2 * g(0) + g(1)) \ 3 : b(2) = (2 * b(0) + b(1)) \ 3
                        r(3) = (r(0) + 2 * r(1)) \ 3 : g(3) = (g(0) + 2 * g(1)) \ 3 : b(3) = (b(0) + 2 * b(1)) \ 3
                    Else
                        r(2) = (r(0) + r(1)) \ 2 : g(2) = (g(0) + g(1)) \ 2 : b(2) = (b(0) + b(1)) \ 2
                    End If

                    For i = 0 To 15
                        Dim x = bx * 4 + i Mod 4, y = by * 4 + i \ 4
                        If x < width AndAlso y < height Then
                            Dim index = CInt((indices >> (2 * i)) And 3UI)
                            Dim a = If(Not fourColors AndAlso index = 3, 0, alphas(i))
                            pixels(y * width + x) = Argb(a, r(index), g(index), b(index))
                        End If
                    Next
                    pos += If(fourCC = "DXT1", 8, 16)
                Next
            Next
        End Sub

        ' The value of one colour channel scaled to 0..255; 0 when the file has no mask for it.
        Private Shared Function Channel(value As UInteger, mask As UInteger) As Integer
            If mask = 0 Then Return 0
            Dim shift = 0
            Do While ((mask >> shift) And 1UI) = 0
                shift += 1
            Loop
            Return CInt(((value And mask) >> shift) * 255UI \ (mask >> shift))
        End Function

        Private Shared Function Argb(a As Integer, r As Integer, g As Integer, b As Integer) As Integer
            Return (a << 24) Or (r << 16) Or (g << 8) Or b
        End Function

    End Class

End Namespace

Namespace ASToFra.Texture.Reader

    Public Enum TextureFormat
        BMP
        DDS
    End Enum

    Public Enum DxtCompressionFormat
        None
        DXT1
        DXT3
        DXT5
    End Enum

    Public Class TextureInfo
        Public Property SourceFormat As TextureFormat
        Public Property Size As Size
        Public Property ColorDepthbit As Integer
        Public Property HasMipMaps As Boolean
        Public Property HasAlphaChannel As Boolean
        Public Property DXTCompression As DxtCompressionFormat
    End Class

    Public Class AllTextureReader

        ' The header of a BMP or DDS file; Nothing for a missing, too short or other file.
        Public Function Read(fileName As String) As TextureInfo
            If Not File.Exists(fileName) Then Return Nothing
            Dim data = File.ReadAllBytes(fileName)

            If data.Length >= 30 AndAlso data(0) = AscW("B"c) AndAlso data(1) = AscW("M"c) Then
                ' BITMAPFILEHEADER (14 bytes), then BITMAPINFOHEADER: width at 18, height at 22 (negative = top-down), bit count at 28.
                Dim bitCount As Integer = BitConverter.ToUInt16(data, 28)
                Return New TextureInfo With {
                    .SourceFormat = TextureFormat.BMP,
                    .Size = New Size(BitConverter.ToInt32(data, 18), Math.Abs(BitConverter.ToInt32(data, 22))),
                    .ColorDepthbit = bitCount,
                    .HasAlphaChannel = bitCount = 32,
                    .DXTCompression = DxtCompressionFormat.None}
            End If

            If data.Length >= 128 AndAlso Text.Encoding.ASCII.GetString(data, 0, 4) = "DDS " Then
                ' DDS_HEADER after the magic: height at 12, width at 16, mip map count at 28; pixel format flags at 80,
                ' FourCC at 84, RGB bit count at 88, alpha mask at 104.
                Dim info As New TextureInfo With {
                    .SourceFormat = TextureFormat.DDS,
                    .Size = New Size(BitConverter.ToInt32(data, 16), BitConverter.ToInt32(data, 12)),
                    .HasMipMaps = BitConverter.ToInt32(data, 28) > 1,
                    .ColorDepthbit = BitConverter.ToInt32(data, 88),
                    .HasAlphaChannel = (BitConverter.ToInt32(data, 80) And 1) <> 0 AndAlso BitConverter.ToUInt32(data, 104) <> 0}
                Select Case Text.Encoding.ASCII.GetString(data, 84, 4)
                    Case "DXT1"
                        info.DXTCompression = DxtCompressionFormat.DXT1
                        info.ColorDepthbit = 4
                    Case "DXT3"
                        info.DXTCompression = DxtCompressionFormat.DXT3
                        info.ColorDepthbit = 8
                        info.HasAlphaChannel = True
                    Case "DXT5"
                        info.DXTCompression = DxtCompressionFormat.DXT5
                        info.ColorDepthbit = 8
                        info.HasAlphaChannel = True
                End Select
                Return info
            End If

            Return Nothing
        End Function

    End Class

    Public Class TextureSettingsWrapper

        Private Shared _textureSearchPath As String

        Public Property TextureSearchPath As String
            Get
                Return _textureSearchPath
            End Get
            Set(value As String)
                _textureSearchPath = value
            End Set
        End Property

    End Class

End Namespace
