Imports System.Text

''' <summary>Aircraft folders written by the tests, all ASCII.</summary>
Public Module Fixtures
    Public Const Cfg As String =
"[fltsim.0]
title=Test 737 KLM
sim=B737
model=
texture=KLM
atc_airline=KLM
atc_heavy=0
ui_type=737-800

[fltsim.1]
title=Test 737 DLH
sim=B737
model=
texture=DLH
atc_airline=Lufthansa
ui_type=737-800

[General]
atc_type=BOEING
atc_model=B738

[airplane_geometry]
wing_span=112.6

[exits]
number_of_exits=1
exit.0=0.4, 50.0, -5.0, 7.0, 0

[Radios]
Audio.1=1
Com.1=1, 1
Com.2=1, 1
Nav.1=1, 1, 1
Nav.2=1, 1, 0
Adf.1=1
Transponder.1=1
Marker.1=1

[Effects]
wake=fx_wake
"

    ''' <summary>A new empty folder below the test sandbox's temp folder.</summary>
    Public Function NewFolder(name As String) As String
        Dim p = Path.Combine(Path.GetTempPath(), "aiae-" & Guid.NewGuid().ToString("N").Substring(0, 8), name)
        Directory.CreateDirectory(p)
        Return p
    End Function

    ''' <summary>Writes the fixture aircraft (optionally with another aircraft.cfg) into a new folder and returns its path.</summary>
    Public Function MakeAircraft(Optional cfgText As String = Cfg, Optional folder As String = Nothing) As String
        Dim ac = If(folder, NewFolder("B737"))
        Directory.CreateDirectory(ac)
        File.WriteAllText(Path.Combine(ac, "aircraft.cfg"), cfgText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf), Encoding.ASCII)
        File.WriteAllBytes(Path.Combine(ac, "B737.air"), {5, 1, 0, 0, 4, 0, 0, 0, 2, 0, 0, 0})
        Directory.CreateDirectory(Path.Combine(ac, "model"))
        File.WriteAllText(Path.Combine(ac, "model", "model.cfg"), "[models]" & vbCrLf & "normal=b737" & vbCrLf)
        File.WriteAllBytes(Path.Combine(ac, "model", "b737.mdl"), Mdl("MDL9", 32))
        Directory.CreateDirectory(Path.Combine(ac, "texture.KLM"))
        File.WriteAllBytes(Path.Combine(ac, "texture.KLM", "body.bmp"), Bmp(8, 4))
        File.WriteAllBytes(Path.Combine(ac, "texture.KLM", "wing.dds"), Dds("DXT1", 8, 8, 1))
        Directory.CreateDirectory(Path.Combine(ac, "texture.DLH"))
        File.WriteAllBytes(Path.Combine(ac, "texture.DLH", "body.dds"), Dds("DXT5", 8, 8, 4))
        Directory.CreateDirectory(Path.Combine(ac, "panel"))
        Return ac
    End Function

    ''' <summary>An .mdl header: RIFF, version tag at bytes 8-11, radius byte at 28.</summary>
    Public Function Mdl(tag As String, radius As Byte) As Byte()
        Dim b(29) As Byte
        Encoding.ASCII.GetBytes("RIFF").CopyTo(b, 0)
        Encoding.ASCII.GetBytes(tag).CopyTo(b, 8)
        b(28) = radius
        Return b
    End Function

    ''' <summary>A 24-bit bottom-up BMP of the given size, all grey.</summary>
    Public Function Bmp(w As Integer, h As Integer) As Byte()
        Dim stride = (w * 3 + 3) And Not 3
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        bw.Write(Encoding.ASCII.GetBytes("BM")) : bw.Write(54 + stride * h) : bw.Write(0) : bw.Write(54)
        bw.Write(40) : bw.Write(w) : bw.Write(h) : bw.Write(CShort(1)) : bw.Write(CShort(24)) : bw.Write(0) : bw.Write(stride * h)
        bw.Write(2835) : bw.Write(2835) : bw.Write(0) : bw.Write(0)
        bw.Write(Enumerable.Repeat(CByte(128), stride * h).ToArray())
        Return ms.ToArray()
    End Function

    ''' <summary>A DDS with a DXT1/DXT5 FourCC, the given mip count and zeroed blocks.</summary>
    Public Function Dds(fourCC As String, w As Integer, h As Integer, mips As Integer) As Byte()
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        bw.Write(Encoding.ASCII.GetBytes("DDS ")) : bw.Write(124) : bw.Write(&H1007 Or If(mips > 1, &H20000, 0)) : bw.Write(h) : bw.Write(w)
        bw.Write(0) : bw.Write(0) : bw.Write(mips)
        For i = 1 To 11 : bw.Write(0) : Next
        bw.Write(32) : bw.Write(4) : bw.Write(Encoding.ASCII.GetBytes(fourCC))
        For i = 1 To 5 : bw.Write(0) : Next
        bw.Write(&H1000) : For i = 1 To 4 : bw.Write(0) : Next
        Dim blockBytes = If(fourCC = "DXT1", 8, 16)
        bw.Write(New Byte(Math.Max(1, w \ 4) * Math.Max(1, h \ 4) * blockBytes * 2 - 1) {})
        Return ms.ToArray()
    End Function
End Module
