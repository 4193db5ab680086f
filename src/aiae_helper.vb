' Writes a plain-text validation report about aircraft configuration data to the file opened under
' ReportFilenum, using VB's PrintLine. It only reads shared state: the module-level lists
' new_sectionlist, new_configlist, new_modellist, new_airlist, new_texturelist and
' new_effectslist, plus the flags and counters SectionMax, SectionVal, SectionValC,
' TextureCfgCount and Validate_Radio. Nothing here fills them, so they must already hold the scan
' results, and the file must be open, before BuildReport runs. The report covers these areas in
' order: sections, titles, models, air files, textures, radio and effects.
' My.Settings.AIAE_ReportSettings decides whether passing checks, per-item listings and detailed
' blocks are written.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Processor
Imports ASToFra.Object.Reader
Imports AutoUpdaterDotNET
Imports CrashReporterDotNET
Imports ExpTreeLib
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports Newtonsoft.Json

Partial Module aiae_helper


    ''' <summary>
    ''' ThisPath appears only in the header text. Every line goes to ReportFilenum, so that file
    ''' number must be open for output before this call or PrintLine fails. Mode 0 writes summary
    ''' lines, mode 1 also writes the detailed blocks, and mode 2 writes only the failing checks.
    ''' </summary>
    Public Sub BuildReport(ThisPath As String)

        'Header
        Dim Header As String = Nothing
        Const Isep As String = "*"
        Dim sep, sep2, text As String
        Dim err, warn As Boolean
        warn = False
        err = False
        ' Any other setting value leaves Header as Nothing, which concatenates as empty, and
        ' behaves like a mix: summary lines and per-section listings are written, but no detailed
        ' blocks. Only mode 2 sets warn.
        Select Case My.Settings.AIAE_ReportSettings
            Case 0 : Header = "Overview "
            Case 1 : Header = "Detailed "
            Case 2 : Header = "Error " : warn = True
        End Select
        ' The header line ends with the separator character so that sep, built from its length,
        ' frames it exactly.
        text = "AI-Aircraft Editor V." & My.Application.Info.Version.ToString & " - " & Date.Now.ToString("dd.MM.yyyy") & " " _
                             & Now.ToShortTimeString & " - " & Header & "Report for """ & ThisPath & """ " & Isep

        ' sep is a row of asterisks as long as the header, for example 80 asterisks for an
        ' 80-character header.
        sep = Replace(Space(Len(text)), " ", Isep)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, text)
        ' Half the header length is rounded by CInt, and each space becomes the two characters
        ' "-:". An 80-character header gives 40 pairs, 80 characters; a 75-character header gives
        ' 37.5, which CInt rounds to even 38, so 76 characters.
        sep2 = Replace(Space(CInt(Len(text) / 2)), " ", "-:")
        ' modsep frames the detailed sub-reports that only mode 1 writes.
        Dim modsep As String = Replace(Space(Len(text)), " ", "-")
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, "")
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_SecNum & new_sectionlist.Count)

        'Section Sequenz
        If SectionMax <> new_sectionlist.Count - 1 Then
            ' In mode 2 nothing has been written yet, so the first failing check writes the framed
            ' header once and sets err. Every later check repeats this guard, so the header
            ' appears at most once and only when something fails.
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            ' SectionMax must equal the number of sections minus one. With 5 sections the expected
            ' range is [0..4]; a SectionMax of 6 is reported as a break in the sequence.
            PrintLine(ReportFilenum, Rep_SecSeq & "no --> [0.." & new_sectionlist.Count - 1 & "] aircraft --> max. section number = " & SectionMax)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_SecSeq & "yes")
        End If

        'Section Validität
        If SectionVal Then
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_SecVal & "yes")
        Else
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            ' SectionValC gives the count, and the loop below lists the offending section names.
            PrintLine(ReportFilenum, Rep_SecVal & "no --> " & SectionValC & " unnumbered section(s) found")
            Dim tmpstring As String
            For i = 0 To new_configlist.Count - 1
                tmpstring = Nothing
                tmpstring = new_configlist(i).Section
                ' Removing "[fltsim." and "]" leaves the section number. "[fltsim.12]" becomes
                ' "12" and passes IsNumeric; "[fltsim.x]" becomes "x" and is listed.
                tmpstring = tmpstring.Replace("[fltsim.", Nothing).Replace("]", Nothing)
                If Not IsNumeric(tmpstring) Then PrintLine(ReportFilenum, "--> " & new_configlist(i).Section)
            Next
            ' sep2 closes a failing block with details. Passing checks write no closing line here.
            PrintLine(ReportFilenum, sep2)
        End If

        'Dubletten - query linq
        Dim SecDubq = From sdub In new_configlist
                      Where sdub.TitleDublette = True
                      Select sdub.Section
        ' These queries are deferred, so each Count or index below walks new_configlist again.
        ' Each one returns the names of sections whose duplicate flag for title, model, texture or
        ' sim key is set.
        Dim mdldubq = From sdub In new_configlist
                      Where sdub.ModelDublette = True
                      Select sdub.Section
        Dim texdubq = From sdub In new_configlist
                      Where sdub.TextureDublette = True
                      Select sdub.Section
        Dim simdubq = From sdub In new_configlist
                      Where sdub.SimDublette = True
                      Select sdub.Section
        ' Distinct titles across all sections. The difference from the section count is the number
        ' of extra copies: titles A, A, A, B give 4 - 2 = 2.
        Dim titdubq = (From ttest In new_configlist
                       Select ttest.Title).Distinct

        'Titel_doppelte SECTION
        If SecDubq.Count > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_TitDup & "yes --> " & SecDubq.Count & " section(s) with more than 1 titel key found")
            ' Per-section lines are written only when the setting is above 0. Mode 0 shows just
            ' the count.
            If My.Settings.AIAE_ReportSettings > 0 Then
                For i = 0 To SecDubq.Count - 1
                    PrintLine(ReportFilenum, "-->  section " & SecDubq(i))
                Next
            End If
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TitDup & "no")
        End If
        'Titel eindeutig
        If new_configlist.Count <> titdubq.Count Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            ' The number written counts surplus copies, not distinct duplicated titles.
            PrintLine(ReportFilenum, Rep_TitVal & "no --> " & new_configlist.Count - titdubq.Count & " duplicate titel(s) found")
            Dim dubtitle As String
            ' For each section, every section sharing its title is listed. A title used twice
            ' therefore has its pair printed twice, once for each occurrence.
            For i = 0 To new_configlist.Count - 1
                dubtitle = new_configlist(i).Title
                Dim Rslt = From dtitle In new_configlist
                           Where dtitle.Title = dubtitle
                           Select dtitle.Section, dtitle.Title
                If Rslt.Count > 1 Then
                    Dim k As Integer = 0
                    Dim ub = Rslt.Count - 1
                    k = 0
                    Do While k <= ub
                        ' A group member without a section name is reported by its position k
                        ' within the group instead.
                        If Not IsNothing(Rslt(k).Section) Then
                            PrintLine(ReportFilenum, "--> " & Rslt(k).Section & "   -->  " & Rslt(k).Title)
                        Else
                            PrintLine(ReportFilenum, "--> Error while analyzing section " & k.ToString)
                        End If
                        k = k + 1
                    Loop
                End If
            Next
            PrintLine(ReportFilenum, sep2)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TitVal & "yes")
        End If
        'Ausgewertete Model_INI Datei
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep2)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModNum & new_modellist.Count)

        'Models vorhanden /check mdl - model.cfg)
        Dim VCheck = From thisselect In new_modellist
                     Where thisselect.Valid = False
                     Select thisselect.Valid
        ' VCheck holds one entry per model whose Valid flag is False, so its Count is the number
        ' of invalid models.
        If VCheck.Count > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_ModVal & "no --> " & VCheck.Count & " invalid model(s) found")
            For i = 0 To new_modellist.Count - 1
                ' Each invalid model is listed with its MDL path and MDL file.
                If new_modellist(i).Valid = False Then PrintLine(ReportFilenum, "--> " & new_modellist(i).MDLPath & "  --> " & new_modellist(i).MDLFile)
            Next
            PrintLine(ReportFilenum, sep2)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModVal & "yes")
        End If

        'Anzal der tatsächlich zugewiesenen Models im cfg
        Dim mdlsused = From dups In new_modellist
                       From t2mdl In new_configlist
                       Where dups.Model.ToLower = t2mdl.ModelPath.ToLower
                       Select dups.Model
                       Distinct
        ' mdlsused pairs every model with every section, matches Model against ModelPath after
        ' lowercasing both, and keeps distinct Model names. Its Count is the number of models
        ' referenced by at least one section.
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModUse & mdlsused.Count)
        ' Unused models are all models minus the referenced ones. With 10 models of which 7 are
        ' referenced, 3 are reported unused.
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModNot & new_modellist.Count - mdlsused.Count)

        'Not used Model
        Dim mdlnonrefmdl = (From model In new_configlist
                            Select model.ModelPath).Distinct
        Dim mdlnotfound As Integer = 0
        ' This counts distinct ModelPath values that match no Model. The comparison here is exact
        ' and case-sensitive, unlike the lowercased join above.
        For d = 0 To mdlnonrefmdl.Count - 1
            Dim mdlnotmis = From modelmis In new_modellist
                            Where modelmis.Model = mdlnonrefmdl(d)
                            Select modelmis.Model
            If mdlnotmis.Count = 0 Then mdlnotfound = mdlnotfound + 1
        Next

        'missing Model
        If mdlnotfound > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_ModMis & mdlnotfound)
            ' The count comes from distinct paths, while this listing is per section whose
            ' MdlFound flag is False, so the number of lines can differ from the count.
            Dim MdlMiss = From MisCfg In new_configlist
                          Where Not MisCfg.MdlFound
                          Select MisCfg.Section, MisCfg.Model
            For i = 0 To MdlMiss.Count - 1
                ' In VB, a string compared with Nothing is equal when it is Nothing or empty.
                ' Either way the literal word "model" stands in for the missing value.
                If MdlMiss(i).Model = Nothing Then
                    PrintLine(ReportFilenum, "-->  " & MdlMiss(i).Section & "  -->  model")
                Else
                    PrintLine(ReportFilenum, "-->  " & MdlMiss(i).Section & "  -->  " & MdlMiss(i).Model)
                End If
            Next
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModMis & mdlnotfound)
        End If

        'Model_SECTION doppelte
        If mdldubq.Count > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_ModDup & "yes --> " & mdldubq.Count & " section(s) with more than 1 model key found")
            If My.Settings.AIAE_ReportSettings > 0 Then
                For i = 0 To mdldubq.Count - 1
                    PrintLine(ReportFilenum, "-->  section " & mdldubq(i))
                Next
            End If
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_ModDup & "no")
        End If

        'Detailierte Ausgabe
        If My.Settings.AIAE_ReportSettings = 1 Then
            ' The detailed model block lists every model with its file and version, whatever its
            ' validity.
            PrintLine(ReportFilenum, modsep)
            PrintLine(ReportFilenum, "Detailed Model Report")
            PrintLine(ReportFilenum, modsep)
            For i = 0 To new_modellist.Count - 1
                PrintLine(ReportFilenum, "model  =  " & new_modellist(i).Model)
                PrintLine(ReportFilenum, "-->  filename  =  """ & new_modellist(i).MDLFile & """")
                PrintLine(ReportFilenum, "-->   version  =  " & new_modellist(i).Version)
            Next
            'Unused Model
            If new_modellist.Count - mdlsused.Count > 0 Then
                PrintLine(ReportFilenum, modsep)
                PrintLine(ReportFilenum, "Unused Model Report")
                PrintLine(ReportFilenum, modsep)
                For i = 0 To new_modellist.Count - 1
                    ' Matching here ignores case, which agrees with the lowercased join that built
                    ' mdlsused.
                    If Not mdlsused.Contains(new_modellist(i).Model, StringComparer.CurrentCultureIgnoreCase) Then
                        PrintLine(ReportFilenum, "-->  " & new_modellist(i).Model)
                    End If
                Next
            End If
        End If

        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep2)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_AirNum & new_airlist.Count)

        'Airfiles
        Dim airsused = From dups In new_airlist
                       From t2air In new_configlist
                       Where dups.AirFile.ToLower = t2air.AirFile.ToLower & ".air"
                       Select dups.AirFile
                       Distinct
        ' Entries in new_airlist carry the ".air" extension and config AirFile values do not, so
        ' the join appends it: config "abc" matches air entry "ABC.air" after lowercasing.
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_AirUse & airsused.Count)
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_AirNot & new_airlist.Count - airsused.Count)  ' unused air

        'Not used airfile
        Dim aircnonrefair = (From air In new_configlist
                             Select air.AirFile).Distinct
        Dim airnotfound As Integer = 0
        For d = 0 To aircnonrefair.Count - 1
            Dim airnotmis = From airmis In new_airlist
                            Where airmis.AirFile = aircnonrefair(d) & ".air"
                            Select airmis.AirFile
            If airnotmis.Count = 0 Then airnotfound += 1
        Next

        'missing airfile
        If airnotfound > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_AirMis & airnotfound)
            Dim AirMiss = From MisCfg In new_configlist
                          Where Not MisCfg.AirFound
                          Select MisCfg.Section, MisCfg.AirFile
            For i = 0 To AirMiss.Count - 1
                ' The extension is added back so the listed name reads as a file name.
                PrintLine(ReportFilenum, "-->  " & AirMiss(i).Section & "  -->  """ & AirMiss(i).AirFile & ".air""")
            Next
            PrintLine(ReportFilenum, sep2)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_AirMis & airnotfound)
        End If

        'Airfile_SECTION doppelte
        If simdubq.Count > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_AirDup & "yes --> " & simdubq.Count & " section(s) with more than 1 sim key found")
            If My.Settings.AIAE_ReportSettings > 0 Then
                For i = 0 To simdubq.Count - 1
                    PrintLine(ReportFilenum, "-->  section " & simdubq(i))
                Next
            End If
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_AirDup & "no")
        End If

        'Detailierte Ausgabe
        If My.Settings.AIAE_ReportSettings = 1 Then
            PrintLine(ReportFilenum, modsep)
            PrintLine(ReportFilenum, "Detailed Air File Report")
            PrintLine(ReportFilenum, modsep)
            ' In mode 1 every air file is listed with its version, whether or not it is
            ' referenced.
            For i = 0 To new_airlist.Count - 1
                PrintLine(ReportFilenum, "airfile  =  """ & new_airlist(i).AirFile & """")
                PrintLine(ReportFilenum, "-->   version  =  " & new_airlist(i).AirVersion)
            Next
        End If

        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep2)

        'Anzahl Texturen - unique
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexNum & new_texturelist.Count)

        'Anzal der tatsächlich zugewiesenen Texturen
        Dim txtsused = (From dups In new_texturelist
                        From t2txt In new_configlist
                        Where dups.Texture.ToLower = t2txt.TexturePath.ToLower
                        Select dups.Texture.ToLower).Distinct
        ' txtsused keeps lowercased texture names, so names differing only in case count as one
        ' used folder.
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexUse & txtsused.Count)
        Dim txtnotfound As Integer = 0
        Dim txtmult = (From dups In new_configlist
                       Select dups.TexturePath).Distinct
        ' Sections minus distinct texture paths counts sections that reuse a path already used by
        ' another: 5 sections over 3 paths gives 2.
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexMul & new_configlist.Count - txtmult.Count)  ' denoted "reference".textures
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexNot & new_texturelist.Count - txtsused.Count)  ' Texture folders ref by no config files
        Dim txtnonref = (From txt In new_configlist
                         Select txt.TexturePath).Distinct
        ' A texture path is missing when no texture entry equals it exactly. Case matters here.
        For d = 0 To txtnonref.Count - 1
            Dim txtnotmis = From txtmis In new_texturelist
                            Where txtmis.Texture = txtnonref(d)
                            Select txtmis.Texture
            If txtnotmis.Count = 0 Then txtnotfound = txtnotfound + 1
        Next

        'Detection of empty texture folders
        Dim EmpTxtq = From txtempty In new_texturelist
                      Where txtempty.TextureList = Nothing
                      Select txtempty.Texture, txtempty.TextureList
        ' Empty folders, whose TextureList is Nothing or empty, are listed only in mode 2. The
        ' other modes fall to the Else branch and write just the count, which can be 0.
        If EmpTxtq.Count > 0 And My.Settings.AIAE_ReportSettings = 2 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_TexEmp & EmpTxtq.Count)
            For i = 0 To EmpTxtq.Count - 1
                PrintLine(ReportFilenum, "  -->  !!! empty texture folder !!!   " & EmpTxtq(i).Texture)
            Next
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexEmp & EmpTxtq.Count)
        End If

        'missing texture folder
        If txtnotfound > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_TexMis & txtnotfound)
            Dim texMiss = From MisCfg In new_configlist
                          Where Not MisCfg.TexFound
                          Select MisCfg.Section, MisCfg.Texture
            For i = 0 To texMiss.Count - 1
                ' As with models, a section without a texture value gets the literal word
                ' "texture".
                If texMiss(i).Texture = Nothing Then
                    PrintLine(ReportFilenum, "-->  " & texMiss(i).Section & "  -->  texture")
                Else
                    PrintLine(ReportFilenum, "-->  " & texMiss(i).Section & "  -->  " & texMiss(i).Texture)
                End If
            Next
            PrintLine(ReportFilenum, sep2)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexMis & txtnotfound)
        End If
        'Texture_SECTION doppelte
        If texdubq.Count > 0 Then
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_TexDup & "yes --> " & texdubq.Count & " section(s) with more than 1 texture key found")
            If My.Settings.AIAE_ReportSettings > 0 Then
                For i = 0 To texdubq.Count - 1
                    PrintLine(ReportFilenum, "-->  section " & texdubq(i))
                Next
            End If
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexDup & "no")
        End If

        'texture.cfg
        If TextureCfgCount > 0 Then
            ' TextureCfgCount is only reported and never leads to an error line, so mode 2 skips
            ' it.
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexCfg & "yes --> " & TextureCfgCount)
        Else
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_TexCfg & "no")
        End If
        'Detailierte Ausgabe
        If My.Settings.AIAE_ReportSettings = 1 Then
            PrintLine(ReportFilenum, modsep)
            PrintLine(ReportFilenum, "Detailed Texture Report")
            PrintLine(ReportFilenum, modsep)
            For i = 0 To new_texturelist.Count - 1
                PrintLine(ReportFilenum, "texture  =  " & new_texturelist(i).Texture)
                PrintLine(ReportFilenum, "-->   # *.bmp  =  " & new_texturelist(i).BMPCount)
                PrintLine(ReportFilenum, "-->   # *.dds  =  " & new_texturelist(i).DDSCount)
                ' The same Nothing-or-empty test used above for empty folders picks the warning
                ' text here.
                If new_texturelist(i).TextureList = Nothing Then
                    PrintLine(ReportFilenum, "-->   textures =  !!! empty texture folder !!!")
                Else
                    PrintLine(ReportFilenum, "-->   textures =  " & new_texturelist(i).TextureList)
                End If
            Next
            'Unused texture folder
            If new_texturelist.Count - txtsused.Count > 0 Then
                PrintLine(ReportFilenum, modsep)
                PrintLine(ReportFilenum, "Unused Texture Report")
                PrintLine(ReportFilenum, modsep)
                For i = 0 To new_texturelist.Count - 1
                    ' Ignoring case keeps this consistent with the lowercased names stored in
                    ' txtsused.
                    If Not txtsused.Contains(new_texturelist(i).Texture, StringComparer.CurrentCultureIgnoreCase) Then
                        PrintLine(ReportFilenum, "-->  " & new_texturelist(i).Texture)
                    End If
                Next
            End If
        End If
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep2)

        ' Validate_Radio is a precomputed flag; only its failure counts as an error for mode 2.
        If Validate_Radio Then
            If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, Rep_RadVal & "yes")
        Else
            If warn And Not err Then
                err = True
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, text)
                PrintLine(ReportFilenum, sep)
                PrintLine(ReportFilenum, "")
            End If
            PrintLine(ReportFilenum, Rep_RadVal & "no")
        End If
        If My.Settings.AIAE_ReportSettings <> 2 Then PrintLine(ReportFilenum, sep2)
        Dim effects = (new_effectslist.OrderBy(Function(c) c.Category)).ToArray
        ' OrderBy is stable, so effects that share a category keep their list order. Only the
        ' category of each effect is written.
        Dim sortedeffects = From C In new_effectslist.OrderBy(Function(C) C.Category) Select C = C
        If My.Settings.AIAE_ReportSettings = 1 Then
            PrintLine(ReportFilenum, modsep)
            PrintLine(ReportFilenum, "Effects Report")
            PrintLine(ReportFilenum, modsep)
            For i As Integer = 0 To sortedeffects.Count - 1
                PrintLine(ReportFilenum, sortedeffects(i).Category)
            Next
        End If
        ' The closing asterisk row is written in modes 0 and 1, and in mode 2 only if a failure
        ' opened the header. An error report with no failures therefore leaves the file untouched.
        If My.Settings.AIAE_ReportSettings <> 2 Or err Then
            PrintLine(ReportFilenum, sep)            ' end err separator
        End If

    End Sub

End Module
