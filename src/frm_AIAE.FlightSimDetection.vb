' Detects installed flight simulators from their registry install folders and reports them on the
' form, then maps combo-box edits onto the detail grid. AnalyzeFlightSims checks FS9, FSX, FSX-SE
' and Prepar3D v1 to v6 in that order. For each one it reads the setup folder from the registry,
' confirms the executable exists, stores the folder in MCX_FSUtilSettings, extends the shared
' texture search path, colours a status label and adds an entry to ComboFlightSim. Most blocks
' then call ReadSimObjects with a short simulator key, and the method ends by loading or
' rebuilding the sim-object list before FillSimObjectStructInit. Details_ComboValueChanged writes
' a selected combo value into a grid column and, for the sim combo, reloads the matching .air file
' while FormIsLoading blocks re-entry.
Imports System.ComponentModel
Imports System.IO
Imports ASToFra.FSUtils
Imports ASToFra.Texture.Object
Imports ASToFra.Interfaces

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

    ''' <summary>
    '''     Searches for installed flight simulators and stores information about them.
    ''' </summary>
    Public Sub AnalyzeFlightSims()
        ' V holds the version string of the executable being checked and is reused by every
        ' simulator block, so each block overwrites it before testing it. The code treats the
        ' value "-1" from GetFileVersionInfo as a failed version read.
        Dim V As String = Nothing

        ' Registry.GetValue returns Nothing when the key or value is absent, and CStr keeps that
        ' as Nothing, which the IsNothing test below relies on to skip the simulator. BaseString
        ' is inserted after SOFTWARE here and for FSX, FSX-SE and Prepar3D v1 to v3, while the v4,
        ' v5 and v6 lookups use a fixed path without it.
        FS9Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "Microsoft\Microsoft Games\Flight Simulator\9.0",
                    "EXE Path", Nothing))

        If Not IsNothing(FS9Path) Then
            ' Paths of zero or one character are ignored, so an empty registry value leaves the
            ' FS9 label untouched and adds no FS9 entry.
            If FS9Path.Length > 1 Then

                ' A trailing backslash is guaranteed so that executable, texture and Aircraft
                ' names can be appended directly. For example, C:\FS9 becomes C:\FS9\, and the
                ' executable is then looked for at C:\FS9\fs9.exe.
                If FS9Path.Substring(FS9Path.Length - 1) <> "\" Then FS9Path = FS9Path & "\"
                If File.Exists(FS9Path & "fs9.exe") Then
                    MCX_FSUtilSettings.Fs2004Path = FS9Path
                    ' TextureSearchPath is a semicolon-separated list shared by every detected
                    ' simulator. Each accepted install appends its texture and effects\texture
                    ' folders, so the final order follows the detection order in this method.
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & FS9Path & _
                                                            "texture;" & FS9Path & "effects\texture;"

                    V = GetFileVersionInfo(FS9Path & "fs9.exe")

                    If V <> "-1" Then
                        ' The label gains the raw version followed by a hyphen, and the Select
                        ' below appends a release name and closing bracket for known builds. With
                        ' 9.1.40901.1 the label ends in " (9.1.40901.1-SP1)".
                        ToolStripStatusAIAE_FS9.Text = ToolStripStatusAIAE_FS9.Text & " (" & V & "-"
                        ' V is trimmed for matching only; the untrimmed value has already been
                        ' written into the label text.
                        Select Case V.Trim()
                            Case "9.0.30612.2"
                                ToolStripStatusAIAE_FS9.Text = ToolStripStatusAIAE_FS9.Text & "RTM)"
                            Case "9.1.40901.1"
                                ToolStripStatusAIAE_FS9.Text = ToolStripStatusAIAE_FS9.Text & "SP1)"
                        End Select
                        ' The tooltip and width are set only on success, and the width leaves room
                        ' for the version text just added.
                        ToolStripStatusAIAE_FS9.ToolTipText = "FS9 found in the folder specified in the registry:" &
                                                              vbNewLine & FS9Path
                        ToolStripStatusAIAE_FS9.Width = 125
                        ComboFlightSim.Items.Add("FS9")
                        ' FS9 is the only simulator that records its Aircraft folder here, as a
                        ' one-element array, and no ReadSimObjects call is made for FS9.
                        SimFolders_FS9_Path = New String(0 To 0) {FS9Path & "Aircraft"}

                        ' Green with white text marks a simulator found with a readable version.
                        ' Red marks a registry path whose executable or version could not be used.
                        ToolStripStatusAIAE_FS9.BackColor = Color.Green
                        ToolStripStatusAIAE_FS9.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_FS9.BackColor = Color.Red
                        ToolStripStatusAIAE_FS9.ToolTipText =
                            "No version information can be extacted from the FS9 executable (FS9.exe):" & vbNewLine &
                            FS9Path
                    End If
                Else
                    ToolStripStatusAIAE_FS9.BackColor = Color.Red
                    ToolStripStatusAIAE_FS9.ToolTipText =
                        "No FS9 executable (FS9.exe) found at the folder specified in the registry:" & vbNewLine & FS9Path
                End If
            End If
        End If

        FSXPath =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "Microsoft\Microsoft Games\Flight Simulator\10.0",
                    "SetupPath", Nothing))
        If Not IsNothing(FSXPath) Then
            If FSXPath.Length > 1 Then
                If FSXPath.Substring(FSXPath.Length - 1) <> "\" Then FSXPath = FSXPath & "\"

                ' FSX is accepted only when fsx.exe exists and steam_api.dll does not, which keeps
                ' a Steam edition folder out of the FSX slot. Because And does not short-circuit,
                ' both file checks run every time.
                If _
                    File.Exists(FSXPath & "fsx.exe") And Not File.Exists(FSXPath & "steam_api.dll") Then
                    MCX_FSUtilSettings.FsxPath = FSXPath
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & FSXPath & _
                                                            "texture;" & FSXPath & "effects\texture;"

                    V = GetFileVersionInfo(FSXPath & "fsx.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_FSX.Text = ToolStripStatusAIAE_FSX.Text & " (" & V & "-"
                        ' FSX builds map to RTM, SP1 (for either of two builds), SP2 or Acc in the
                        ' label text.
                        Select Case V.Trim
                            Case "10.0.60905.0"
                                ToolStripStatusAIAE_FSX.Text = ToolStripStatusAIAE_FSX.Text & "RTM)"
                            Case "10.0.61355.0", "10.0.61357.0"
                                ToolStripStatusAIAE_FSX.Text = ToolStripStatusAIAE_FSX.Text & "SP1)"
                            Case "10.0.61472.0"
                                ToolStripStatusAIAE_FSX.Text = ToolStripStatusAIAE_FSX.Text & "SP2)"
                            Case "10.0.61637.0"
                                ToolStripStatusAIAE_FSX.Text = ToolStripStatusAIAE_FSX.Text & "Acc)"
                        End Select
                        ToolStripStatusAIAE_FSX.ToolTipText = "FSX found in the folder specified in the registry:" &
                                                              vbNewLine & FSXPath
                        ToolStripStatusAIAE_FSX.Width = 135
                        ComboFlightSim.Items.Add("FSX")
                        ToolStripStatusAIAE_FSX.BackColor = Color.Green
                        ToolStripStatusAIAE_FSX.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_FSX.BackColor = Color.Red
                        ToolStripStatusAIAE_FSX.ToolTipText =
                            "No version information can be extacted from the FSX executable (FSX.exe):" & vbNewLine &
                            FSXPath
                    End If
                Else
                    ' When steam_api.dll is present, the FSX label is left as it was rather than
                    ' turned red, so that folder is not reported as a missing FSX.
                    If Not File.Exists(FSXPath & "steam_api.dll") Then
                        ToolStripStatusAIAE_FSX.BackColor = Color.Red
                        ToolStripStatusAIAE_FSX.ToolTipText =
                            "No FSX executable (FSX.exe) found at the folder specified in the registry:" & vbNewLine &
                            FSXPath
                    End If
                End If
                ' ReadSimObjects runs whenever the registry path passed the length check, even
                ' when the executable was missing or its version could not be read.
                ReadSimObjects("FSX")
            End If
        End If

        ' FSX-SE has its own registry key and value name but looks for the same fsx.exe. It is
        ' therefore told apart from FSX only by where its path comes from and by the steam_api.dll
        ' test in the FSX block.
        FSXSEPath =
            CStr(
                My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "DovetailGames\FSX",
                                              "Install_Path", Nothing))
        If Not IsNothing(FSXSEPath) Then
            If FSXSEPath.Length > 1 Then
                If FSXSEPath.Substring(FSXSEPath.Length - 1) <> "\" Then FSXSEPath = FSXSEPath & "\"
                If File.Exists(FSXSEPath & "fsx.exe") Then
                    MCX_FSUtilSettings.FsxSePath = FSXSEPath
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & FSXSEPath & _
                                            "texture;" & FSXSEPath & "effects\texture;"

                    V = GetFileVersionInfo(FSXSEPath & "fsx.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_FSXSE.Text = ToolStripStatusAIAE_FSXSE.Text & " (" & V & "-"
                        ' Known FSX-SE builds are labelled RTM or U1 to U3 after the version
                        ' number.
                        Select Case V.Trim
                            Case "10.0.62607.0"
                                ToolStripStatusAIAE_FSXSE.Text = ToolStripStatusAIAE_FSXSE.Text & "RTM)"
                            Case "10.0.62608.0"
                                ToolStripStatusAIAE_FSXSE.Text = ToolStripStatusAIAE_FSXSE.Text & "U1)"
                            Case "10.0.62613.0"
                                ToolStripStatusAIAE_FSXSE.Text = ToolStripStatusAIAE_FSXSE.Text & "U2)"
                            Case "10.0.62615.0"
                                ToolStripStatusAIAE_FSXSE.Text = ToolStripStatusAIAE_FSXSE.Text & "U3)"
                        End Select
                        ToolStripStatusAIAE_FSXSE.ToolTipText = "FSX-SE found in the folder specified in the registry:" & _
                                            vbNewLine & FSXSEPath
                        ToolStripStatusAIAE_FSXSE.Width = 135
                        ComboFlightSim.Items.Add("FSX-SE")
                        ToolStripStatusAIAE_FSXSE.BackColor = Color.Green
                        ToolStripStatusAIAE_FSXSE.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_FSXSE.BackColor = Color.Red
                        ToolStripStatusAIAE_FSXSE.ToolTipText =
                            "No version information can be extacted from the FSX-SE executable (FSX.exe):" & vbNewLine &
                            FSXSEPath
                    End If
                Else
                    ToolStripStatusAIAE_FSXSE.BackColor = Color.Red
                    ToolStripStatusAIAE_FSXSE.ToolTipText =
                        "No FSX executable (FSX.exe) found at the folder specified in the registry:" & vbNewLine &
                        FSXSEPath
                End If
                ReadSimObjects("FSX-SE")
            End If
        End If

        ' Prepar3D v1 follows the same lookup pattern with prepar3d.exe. From here on, the label
        ' shows only the bracketed version, with no release name.
        P3Dv1Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "Lockheed Martin\Prepar3D",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv1Path) Then
            If P3Dv1Path.Length > 1 Then
                If P3Dv1Path.Substring(P3Dv1Path.Length - 1) <> "\" Then P3Dv1Path = P3Dv1Path & "\"

                If File.Exists(P3Dv1Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3DPath = P3Dv1Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv1Path & _
                                            "texture;" & P3Dv1Path & "effects\texture;"
                    V = GetFileVersionInfo(P3Dv1Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_P3Dv1.Text = ToolStripStatusAIAE_P3Dv1.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv1.ToolTipText = "P3Dv1 found in the folder specified in the registry:" & _
                                                vbNewLine & P3Dv1Path
                        ToolStripStatusAIAE_P3Dv1.Width = 125
                        ComboFlightSim.Items.Add("P3Dv1")

                        ToolStripStatusAIAE_P3Dv1.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv1.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv1.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv1.ToolTipText =
                            "No version information can be extacted from the P3Dv1 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv1Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv1.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv1.ToolTipText =
                        "No P3Dv1 executable (prepar3d.exe) found at the folder specified in the registry:" & vbNewLine &
                        P3Dv1Path
                End If
                ' The key passed to ReadSimObjects, P31, differs from the combo text P3Dv1, so
                ' code that matches on these keys must use the short form.
                ReadSimObjects("P31")
            End If
        End If

        ' Unlike the other Prepar3D blocks, v2 sets no tooltip or combo entry in its success
        ' branch; both depend on the version prefix tested further down.
        P3Dv2Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "Lockheed Martin\Prepar3D v2",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv2Path) Then
            If P3Dv2Path.Length > 1 Then
                If P3Dv2Path.Substring(P3Dv2Path.Length - 1) <> "\" Then P3Dv2Path = P3Dv2Path & "\"

                V = Nothing
                If File.Exists(P3Dv2Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3Dv2Path = P3Dv2Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv2Path & _
                       "texture;" & P3Dv2Path & "effects\texture;"

                    V = GetFileVersionInfo(P3Dv2Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ' The bracketed version is shown whether the install turns out to be v2 or
                        ' v2.5; only the tooltip, combo text and ReadSimObjects key differ between
                        ' the two.
                        ToolStripStatusAIAE_P3Dv2.Text = ToolStripStatusAIAE_P3Dv2.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv2.Width = 125

                        ToolStripStatusAIAE_P3Dv2.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv2.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv2.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv2.ToolTipText =
                            "No version information can be extacted from the P3Dv2 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv2Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv2.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv2.ToolTipText =
                        "No P3Dv2 executable (prepar3d.exe) found at the folder specified in the registry:" & vbNewLine &
                        P3Dv2Path
                End If

                ' The branch is chosen from V, which is reset above, so only a version read from
                ' this prepar3d.exe lists the sim. A version beginning "2.5" (for example "2.5.12942.0") is
                ' listed as "P3Dv25" and read with key "P325"; anything else becomes "P3Dv2" with
                ' key "P32". The length check keeps Substring from throwing on strings shorter
                ' than three characters.
                If V IsNot Nothing AndAlso V <> "-1" Then
                    If V.Length >= 3 AndAlso V.Substring(0, 3) = "2.5" Then
                        ToolStripStatusAIAE_P3Dv2.ToolTipText = "P3Dv2.5 found in the folder specified in the registry:" &
                                                vbNewLine & P3Dv2Path
                        ComboFlightSim.Items.Add("P3Dv25")
                        ReadSimObjects("P325")
                    Else

                        ToolStripStatusAIAE_P3Dv2.ToolTipText = "P3Dv2 found in the folder specified in the registry:" &
                                                vbNewLine & P3Dv2Path
                        ComboFlightSim.Items.Add("P3Dv2")
                        ReadSimObjects("P32")
                    End If
                End If
            End If
        End If

        ' Prepar3D v3 to v6 repeat the v1 pattern, each with its own registry key, settings
        ' property, status label, combo text and ReadSimObjects key from P33 to P36.
        P3Dv3Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE" & BaseString & "Lockheed Martin\Prepar3D v3",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv3Path) Then
            If P3Dv3Path.Length > 1 Then
                If P3Dv3Path.Substring(P3Dv3Path.Length - 1) <> "\" Then P3Dv3Path = P3Dv3Path & "\"
                If File.Exists(P3Dv3Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3Dv3Path = P3Dv3Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv3Path & _
                       "texture;" & P3Dv3Path & "effects\texture;"


                    V = GetFileVersionInfo(P3Dv3Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ' Here the tooltip is set before the label text, but the result matches
                        ' the earlier blocks because the two properties are independent.
                        ToolStripStatusAIAE_P3Dv3.ToolTipText = "P3Dv3 found in the folder specified in the registry:" & _
                                                vbNewLine & P3Dv3Path
                        ToolStripStatusAIAE_P3Dv3.Text = ToolStripStatusAIAE_P3Dv3.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv3.Width = 125
                        ComboFlightSim.Items.Add("P3Dv3")

                        ToolStripStatusAIAE_P3Dv3.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv3.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv3.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv3.ToolTipText =
                            "No version information can be extacted from the P3Dv3 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv3Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv3.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv3.ToolTipText =
                        "No P3Dv3 executable (prepar3d.exe) found in the folder specified in the registry:" & vbNewLine &
                        P3Dv3Path
                End If
                ReadSimObjects("P33")
            End If
        End If

        P3Dv4Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE\Lockheed Martin\Prepar3D v4",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv4Path) Then
            If P3Dv4Path.Length > 1 Then
                If P3Dv4Path.Substring(P3Dv4Path.Length - 1) <> "\" Then P3Dv4Path = P3Dv4Path & "\"
                If File.Exists(P3Dv4Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3Dv4Path = P3Dv4Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv4Path & _
                        "texture;" & P3Dv4Path & "effects\texture;"


                    V = GetFileVersionInfo(P3Dv4Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_P3Dv4.ToolTipText = "P3Dv4 found in the folder specified in the registry:" & _
                                                vbNewLine & P3Dv4Path
                        ToolStripStatusAIAE_P3Dv4.Text = ToolStripStatusAIAE_P3Dv4.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv4.Width = 125
                        ComboFlightSim.Items.Add("P3Dv4")

                        ToolStripStatusAIAE_P3Dv4.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv4.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv4.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv4.ToolTipText =
                            "No version information can be extacted from the P3Dv4 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv4Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv4.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv4.ToolTipText =
                        "No P3Dv4 executable (prepar3d.exe) found in the folder specified in the registry:" & vbNewLine &
                        P3Dv4Path
                End If
                ReadSimObjects("P34")
            End If
        End If

        P3Dv5Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE\Lockheed Martin\Prepar3D v5",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv5Path) Then
            If P3Dv5Path.Length > 1 Then
                If P3Dv5Path.Substring(P3Dv5Path.Length - 1) <> "\" Then P3Dv5Path = P3Dv5Path & "\"
                If File.Exists(P3Dv5Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3Dv5Path = P3Dv5Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv5Path & _
                        "texture;" & P3Dv5Path & "effects\texture;"


                    V = GetFileVersionInfo(P3Dv5Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_P3Dv5.ToolTipText = "P3Dv5 found in the folder specified in the registry:" & _
                                                vbNewLine & P3Dv5Path
                        ToolStripStatusAIAE_P3Dv5.Text = ToolStripStatusAIAE_P3Dv5.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv5.Width = 125
                        ComboFlightSim.Items.Add("P3Dv5")

                        ToolStripStatusAIAE_P3Dv5.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv5.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv5.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv5.ToolTipText =
                            "No version information can be extacted from the P3Dv5 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv5Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv5.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv5.ToolTipText =
                        "No P3Dv5 executable (prepar3d.exe) found in the folder specified in the registry:" & vbNewLine &
                        P3Dv5Path
                End If
                ' As with the other Prepar3D versions, the sim objects are read even when
                ' prepar3d.exe was not found at the registered folder.
                ReadSimObjects("P35")
            End If
        End If

        P3Dv6Path =
            CStr(
                My.Computer.Registry.GetValue(
                    "HKEY_LOCAL_MACHINE\SOFTWARE\Lockheed Martin\Prepar3D v6",
                    "SetupPath", Nothing))
        If Not IsNothing(P3Dv6Path) Then
            If P3Dv6Path.Length > 1 Then
                If P3Dv6Path.Substring(P3Dv6Path.Length - 1) <> "\" Then P3Dv6Path = P3Dv6Path & "\"
                If File.Exists(P3Dv6Path & "prepar3d.exe") Then
                    MCX_FSUtilSettings.P3Dv6Path = P3Dv6Path
                    MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & P3Dv6Path & _
                        "texture;" & P3Dv6Path & "effects\texture;"


                    V = GetFileVersionInfo(P3Dv6Path & "prepar3d.exe")

                    If V <> "-1" Then
                        ToolStripStatusAIAE_P3Dv6.ToolTipText = "P3Dv6 found in the folder specified in the registry:" & _
                                                vbNewLine & P3Dv6Path
                        ToolStripStatusAIAE_P3Dv6.Text = ToolStripStatusAIAE_P3Dv6.Text & " (" & V & ")"
                        ToolStripStatusAIAE_P3Dv6.Width = 125
                        ComboFlightSim.Items.Add("P3Dv6")

                        ToolStripStatusAIAE_P3Dv6.BackColor = Color.Green
                        ToolStripStatusAIAE_P3Dv6.ForeColor = Color.White
                    Else
                        ToolStripStatusAIAE_P3Dv6.BackColor = Color.Red
                        ToolStripStatusAIAE_P3Dv6.ToolTipText =
                            "No version information can be extacted from the P3Dv6 executable (prepar3d.exe):" & vbNewLine &
                            P3Dv6Path
                    End If
                Else
                    ToolStripStatusAIAE_P3Dv6.BackColor = Color.Red
                    ToolStripStatusAIAE_P3Dv6.ToolTipText =
                        "No P3Dv6 executable (prepar3d.exe) found in the folder specified in the registry:" & vbNewLine &
                        P3Dv6Path
                End If
                ReadSimObjects("P36")
            End If
        End If

        'If file is existing there is nothing to do, loading was done at the beginning. Otherwise we need to update Simobjets.
        If File.Exists(Windows.Forms.Application.StartupPath & "\" & "AIAE-SimObjects.json") Then
            ' This runs after every simulator block, so both Init and RefreshP3DAutodiscover see
            ' the paths and settings stored above.
            MySimObjectClass.Init(False)
        Else
            RefreshP3DAutodiscover(False)
        End If

        ' FillSimObjectStructInit runs last, after the sim-object list has been loaded or
        ' refreshed by the branch above.
        FillSimObjectStructInit()
    End Sub

    ''' <summary>
    ''' Handles SelectedIndexChanged for cmb_texture and cmb_sim and picks the grid column from the
    ''' combo's Name: 3 for cmb_model, 4 for cmb_texture and 5 for cmb_sim. UpdateGrid receives the
    ''' column index and the selected text, and afterwards the dirty indicator is refreshed.
    ''' </summary>
    Public Sub Details_ComboValueChanged(sender As Object, e As EventArgs) Handles cmb_texture.SelectedIndexChanged, cmb_sim.SelectedIndexChanged
        ' FormIsLoading is set while data is being filled in. Exiting here keeps programmatic
        ' selection changes, including those caused by ReadAirFile below, from being written back
        ' into the grid.
        If FormIsLoading Then Exit Sub

        Dim tmpCombo As ComboBox = DirectCast(sender, ComboBox)

        Select Case tmpCombo.Name
            Case "cmb_model"
                If tmpCombo.SelectedItem IsNot Nothing Then
                    ' SelectedItem is compared as an object against an empty string. A non-empty
                    ' value is written as its text, and an empty one writes an empty string to
                    ' column 3.
                    If tmpCombo.SelectedItem <> "" Then
                        UpdateGrid(3, tmpCombo.SelectedItem.ToString)
                    Else
                        UpdateGrid(3, "")
                    End If
                End If
            Case "cmb_texture"
                If tmpCombo.SelectedItem IsNot Nothing Then
                    If tmpCombo.SelectedItem <> "" Then
                        UpdateGrid(4, tmpCombo.SelectedItem.ToString)
                    Else
                        UpdateGrid(4, "")
                    End If
                End If
            Case "cmb_sim"
                If tmpCombo.SelectedItem IsNot Nothing Then
                    ' For the sim combo, an empty selection is not written to column 5, unlike the
                    ' model and texture cases.
                    If tmpCombo.SelectedItem <> "" Then UpdateGrid(5, tmpCombo.SelectedItem.ToString)
                End If
                ' Column 5 of the current row names the .air file to load, and it is read here
                ' whether or not UpdateGrid was just called.
                If DataGridView1.RowCount > 0 Then
                    ThisSim = DataGridView1.Item(5, DataGridView1.CurrentRow.Index).Value

                    ' The extension check is case-insensitive through ToLower and matches .air
                    ' anywhere in the name. For example, mysim becomes ThisAircraftPath &
                    ' "mysim.air", while MySim.AIR is left unchanged before the folder is
                    ' prefixed.
                    If Not ThisSim.ToLower.Contains(".air") Then ThisSim = ThisSim & ".air"
                    ThisSim = ThisAircraftPath & ThisSim
                    ' FormIsLoading is raised around ReadAirFile so that controls it updates do
                    ' not re-enter this handler, and it is lowered once the file has been read.
                    FormIsLoading = True
                    ReadAirFile(ThisSim, False)
                    FormIsLoading = False
                End If
        End Select

        ' Detail changes take priority and turn the indicator red. The green unchanged state
        ' appears only when neither detail nor general data is dirty; if only general data is
        ' dirty, the indicator is left as it was.
        If IsDetailDirty Then
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
        ElseIf Not IsGeneralDirty Then
            txt_Dirty.Text = "<data unchanged>"
            txt_Dirty.BackColor = Color.LightGreen
        End If
    End Sub
End Class
