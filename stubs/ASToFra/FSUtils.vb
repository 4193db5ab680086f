' Stand-in for ASToFra.FSUtils (simulator path settings): every wrapper fronts the same shared store;
' the program fills the paths itself, so AutoDetectSettings finds nothing more.

Namespace ASToFra.FSUtils

    Public Enum FsVersion
        Fs2004
        Fsx
        P3D
        P3Dv2
        P3Dv3
        P3Dv4
        P3Dv5
        P3Dv6
    End Enum

    Public Class FsUtilsSettingsWrapper

        Private Shared _preferredFsVersion As FsVersion
        Private Shared _fs2004Path, _fsxPath, _fsxSePath, _p3dPath, _p3dv2Path, _p3dv3Path, _p3dv4Path, _p3dv5Path, _p3dv6Path As String

        ' Nothing to detect here: the paths are the ones the program stored.
        Public Sub AutoDetectSettings()
        End Sub

        Public Property PreferredFsVersion As FsVersion
            Get
                Return _preferredFsVersion
            End Get
            Set(value As FsVersion)
                _preferredFsVersion = value
            End Set
        End Property

        Public Property Fs2004Path As String
            Get
                Return _fs2004Path
            End Get
            Set(value As String)
                _fs2004Path = value
            End Set
        End Property

        Public Property FsxPath As String
            Get
                Return _fsxPath
            End Get
            Set(value As String)
                _fsxPath = value
            End Set
        End Property

        Public Property FsxSePath As String
            Get
                Return _fsxSePath
            End Get
            Set(value As String)
                _fsxSePath = value
            End Set
        End Property

        Public Property P3DPath As String
            Get
                Return _p3dPath
            End Get
            Set(value As String)
                _p3dPath = value
            End Set
        End Property

        Public Property P3Dv2Path As String
            Get
                Return _p3dv2Path
            End Get
            Set(value As String)
                _p3dv2Path = value
            End Set
        End Property

        Public Property P3Dv3Path As String
            Get
                Return _p3dv3Path
            End Get
            Set(value As String)
                _p3dv3Path = value
            End Set
        End Property

        Public Property P3Dv4Path As String
            Get
                Return _p3dv4Path
            End Get
            Set(value As String)
                _p3dv4Path = value
            End Set
        End Property

        Public Property P3Dv5Path As String
            Get
                Return _p3dv5Path
            End Get
            Set(value As String)
                _p3dv5Path = value
            End Set
        End Property

        Public Property P3Dv6Path As String
            Get
                Return _p3dv6Path
            End Get
            Set(value As String)
                _p3dv6Path = value
            End Set
        End Property

    End Class

End Namespace
