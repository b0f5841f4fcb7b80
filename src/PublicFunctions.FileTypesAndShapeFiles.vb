' Maps file-type tokens to their type names and extensions, and decides which GIS shapefile layers
' can be drawn. process_shape_files reads module-level paths (climgis, strucgis, hydrogis, divgis,
' stategis, gisfile, datapath). It sets integer 0/1 flags and showgisflag for other code to read.
' If no layer path is set, it resolves gisfile, calls ReadGISFile and checks the layer paths
' again. Each named layer is then kept only if its .shp, .shx and .dbf files exist, and the map
' stays on only if the climate or structure layer survives.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.FileIO
Partial Module PublicFunctions

    ''' <summary>
    ''' Accepts either the short extension or the long type name for a file type and writes both
    ''' forms back through the ByRef arguments. For example, " cli " and "ClimateStation" both give
    ''' "ClimateStation" and "cli" and return True. All shapefile layer tokens give the extension
    ''' "shp". Several aliases collapse onto one type name.
    ''' </summary>
    Public Function ConvertFileTypeTokenToFileTypeAndExtension(ByRef MyToken As String, ByRef MyFileType As String, ByRef MyExt As String) As Boolean
        'Using hard coded ConvertTokenToFileTypeAndExtension until DLL is updated
        Dim Myreturn As Boolean

        Myreturn = True
        ' Trim removes only leading and trailing spaces, so inner spaces or other characters still
        ' make the token unmatched.
        Select Case Trim(MyToken)
            Case "ccu", "CUControl"
                MyFileType = "CUControl"
                MyExt = "ccu"
            Case "cli", "ClimateStation"
                MyFileType = "ClimateStation"
                MyExt = "cli"
            Case "str", "Structure"
                MyFileType = "Structure"
                MyExt = "str"
            Case "tmp", "MeanTemperature_Monthly"
                MyFileType = "MeanTemperature_Monthly"
                MyExt = "tmp"
            Case "ppt", "Precipitation_Monthly"
                MyFileType = "Precipitation_Monthly"
                MyExt = "ppt"
            Case "fd", "FrostDate_Yearly"
                MyFileType = "FrostDate_Yearly"
                MyExt = "fd"
            Case "cch", "CropCharacteristic"
                MyFileType = "CropCharacteristic"
                MyExt = "cch"
            Case "kbc", "Blaney-Criddle_CropCoefficient"
                MyFileType = "Blaney-Criddle_CropCoefficient"
                MyExt = "kbc"
            Case "cds", "CropDistribution_Yearly"
                MyFileType = "CropDistribution_Yearly"
                MyExt = "cds"
            Case "ddh", "Diversion_Historic_Monthly"
                MyFileType = "Diversion_Historic_Monthly"
                MyExt = "ddh"
            Case "pvh", "Well_Historic_Monthly"
                MyFileType = "Well_Historic_Monthly"
                MyExt = "pvh"
            Case "ipy", "IrrigationParameter_Yearly"
                MyFileType = "IrrigationParameter_Yearly"
                MyExt = "ipy"
            Case "ddr", "Diversion_Right"
                MyFileType = "Diversion_Right"
                MyExt = "ddr"
            Case "adm", "AdministrationDate_Monthly"
                MyFileType = "AdministrationDate_Monthly"
                MyExt = "adm"
            Case "add", "AdministrationDate_Daily"
                MyFileType = "AdministrationDate_Daily"
                MyExt = "add"
            Case "ddy", "Diversion_Historic_Daily"
                MyFileType = "Diversion_Historic_Daily"
                MyExt = "ddy"
            Case "kpm", "Penman_CropCoefficient"
                MyFileType = "Penman_CropCoefficient"
                MyExt = "kpm"
            Case "tmx", "MaxTemperature_Daily"
                MyFileType = "MaxTemperature_Daily"
                MyExt = "tmx"
            Case "tmn", "MinTemperature_Daily"
                MyFileType = "MinTemperature_Daily"
                MyExt = "tmn"
            Case "pdy", "Precipitation_Daily"
                MyFileType = "Precipitation_Daily"
                MyExt = "pdy"
            Case "sol", "SolarRadiation_Daily"
                MyFileType = "SolarRadiation_Daily"
                MyExt = "sol"
            Case "vap", "VaporPressure_Daily"
                MyFileType = "VaporPressure_Daily"
                MyExt = "vap"
            Case "wnd", "Wind_Daily"
                MyFileType = "Wind_Daily"
                MyExt = "wnd"
            Case "kmh", "ModifiedHargreaves_CropCoefficient"
                MyFileType = "ModifiedHargreaves_CropCoefficient"
                MyExt = "kmh"
            Case "dra", "Drain_Historic_Monthly"
                MyFileType = "Drain_Historic_Monthly"
                MyExt = "dra"
            ' "gis" is the GIS description file itself, with its own extension, and is distinct
            ' from the shapefile layers below.
            Case "gis", "GeographicInformation"
                MyFileType = "GeographicInformation"
                MyExt = "gis"
            ' The aliases lead to one type name. For example, "divgis", "basin" and
            ' "divisionboundary" all give "gis_basins" with "shp".
            Case "gis_state", "stateboundary", "stategis"
                MyFileType = "gis_state"
                MyExt = "shp"
            Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
                MyFileType = "gis_basins"
                MyExt = "shp"
            Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
                MyFileType = "gis_rivers"
                MyExt = "shp"
            Case "gis_str", "strucgis", "diversion", "gis_structures"
                MyFileType = "gis_structures"
                MyExt = "shp"
            Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                MyFileType = "gis_climate_stations"
                MyExt = "shp"
            ' Both outputs are cleared on an unknown token, so a caller reusing its variables does
            ' not keep values from an earlier match.
            Case Else
                MyFileType = ""
                MyExt = ""
                Myreturn = False
        End Select

        Return Myreturn

    End Function
    '
    Public Sub process_shape_files()
        ' All flags are reset first, so a repeated call starts from nothing and reflects only the
        ' current paths.
        gisflag = 0
        showgisflag = False
        climflag = 0
        strucflag = 0
        hydroflag = 0
        divflag = 0
        stateflag = 0

        'see if each of the shapefiles was specified

        If climgis <> "" Then
            ' Climate and structure layers also set showgisflag. The hydro, division and state
            ' layers below only set gisflag, so on their own they never make showgisflag True.
            climflag = 1
            gisflag = 1
            showgisflag = True
        End If

        If strucgis <> "" Then
            strucflag = 1
            gisflag = 1
            showgisflag = True
        End If

        If hydrogis <> "" Then
            hydroflag = 1
            gisflag = 1
        End If

        If divgis <> "" Then
            divflag = 1
            gisflag = 1
        End If

        If stategis <> "" Then
            stateflag = 1
            gisflag = 1
        End If

        ' This fallback runs only when no layer path was given directly. An empty gisfile then
        ' means no GIS at all, and the Sub returns with every flag 0.
        If gisflag = 0 Then
            If gisfile = "" Then
                Exit Sub
            End If
            ' Determine the GIS path directly instead of calling the obsolete CheckGISPath DLL function.
            Dim tempstr As String
            ' A second character of ":" or "\", or a first "/", marks an absolute path, as in "C:\maps\a.gis" or
            ' "\\host\maps\a.gis". Anything else, including a one-character name, is treated as
            ' relative to datapath.
            tempstr = Mid(gisfile, 2, 1)
            ' An absolute gisfile keeps its own folder. Everything else jumps to Handle2ndCase and
            ' is placed under datapath.
            If tempstr <> ":" And tempstr <> "\" And Mid(gisfile, 1, 1) <> "/" Then GoTo Handle2ndCase
            Dim MyGisPathPos As Short = 0
            ' Finds the last ":", "\" or "/" so that gispath keeps everything up to and including
            ' it. For example, "C:\maps\a.gis" has its last separator at position 8, giving
            ' gispath "C:\maps\".
            For MyIndex As Short = 1 To Len(gisfile)
                If Mid(gisfile, MyIndex, 1) = ":" Or Mid(gisfile, MyIndex, 1) = "\" Or Mid(gisfile, MyIndex, 1) = "/" Then
                    MyGisPathPos = MyIndex
                End If
            Next
            gispath = Mid(gisfile, 1, MyGisPathPos)
            GoTo EndOf2ndif
Handle2ndCase:
            ' For a relative name, gispath becomes datapath itself. A "\" is inserted only when
            ' datapath does not already end in a separator. For example, "D:\data" and "a.gis"
            ' give "D:\data\a.gis", while "D:\data\" gives the same without doubling the slash.
            gispath = datapath
            tempstr = Mid(datapath, Len(datapath), 1)
            If tempstr = "\" Or tempstr = "/" Or tempstr = ":" Then
                gisfile = datapath & gisfile

            Else
                gisfile = datapath & "\" & gisfile
            End If
EndOf2ndif:

            ' The same per-layer tests are repeated after ReadGISFile succeeds, because the layer
            ' paths are examined again at this point. If the read fails, only a warning is shown,
            ' gisflag stays 0 and the existence checks below are skipped.
            If ReadGISFile(gisfile) = True Then
                If climgis <> "" Then
                    climflag = 1
                    gisflag = 1
                    showgisflag = True
                End If

                If strucgis <> "" Then
                    strucflag = 1
                    gisflag = 1
                    showgisflag = True
                End If

                If hydrogis <> "" Then
                    hydroflag = 1
                    gisflag = 1
                End If

                If divgis <> "" Then
                    divflag = 1
                    gisflag = 1
                End If

                If stategis <> "" Then
                    stateflag = 1
                    gisflag = 1
                End If
            Else
                MyMsgBoxPrompt = "Warning: Could not read the GIS file specified in the RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "Check GIS File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            ' LoadCheck is the very next label, so this jump has the same effect as falling
            ' through.
            GoTo LoadCheck
        End If

        ' load check will check to see if the specified shape file actually exists

LoadCheck:

        ' Each layer path is held without an extension, and a layer counts as present only if its
        ' .shp, .shx and .dbf files all exist. A missing layer gets flag 0, and its path is
        ' appended to errors with two trailing spaces for the summary message.
        If gisflag = 1 Then
            Dim Message As Boolean
            Dim errors As String
            Dim summary As Boolean

            Message = False
            errors = ""
            summary = False

            If climgis <> "" Then
                ' VB And does not short-circuit, so all three FileExists calls run even after one
                ' returns False. The result is the same either way.
                If My.Computer.FileSystem.FileExists(climgis & ".shp") = True And My.Computer.FileSystem.FileExists(climgis & ".shx") = True And My.Computer.FileSystem.FileExists(climgis & ".dbf") = True Then
                    climflag = 1
                    gisflag = 1
                Else
                    climflag = 0
                    Message = True
                    errors = errors + climgis + "  "
                End If
            Else
                climflag = 0
            End If

            If strucgis <> "" Then
                If My.Computer.FileSystem.FileExists(strucgis & ".shp") = True And My.Computer.FileSystem.FileExists(strucgis & ".shx") = True And My.Computer.FileSystem.FileExists(strucgis & ".dbf") = True Then
                    strucflag = 1
                    gisflag = 1
                Else
                    strucflag = 0
                    Message = True
                    errors = errors + strucgis + "  "
                End If
            Else
                strucflag = 0
            End If

            ' Unlike climate and structure, a missing hydro, division or state layer does not
            ' affect gisflag. Only the test after these blocks decides whether the map is dropped.
            If hydrogis <> "" Then
                If My.Computer.FileSystem.FileExists(hydrogis & ".shp") = True And My.Computer.FileSystem.FileExists(hydrogis & ".shx") = True And My.Computer.FileSystem.FileExists(hydrogis & ".dbf") = True Then
                    hydroflag = 1
                Else
                    hydroflag = 0
                    Message = True
                    errors = errors + hydrogis + "  "
                End If
            Else
                hydroflag = 0
            End If

            If divgis <> "" Then
                If My.Computer.FileSystem.FileExists(divgis & ".shp") = True And My.Computer.FileSystem.FileExists(divgis & ".shx") = True And My.Computer.FileSystem.FileExists(divgis & ".dbf") = True Then
                    divflag = 1
                Else
                    divflag = 0
                    Message = True
                    errors = errors + divgis + "  "
                End If
            Else
                divflag = 0
            End If

            If stategis <> "" Then
                If My.Computer.FileSystem.FileExists(stategis & ".shp") = True And My.Computer.FileSystem.FileExists(stategis & ".shx") = True And My.Computer.FileSystem.FileExists(stategis & ".dbf") = True Then
                    stateflag = 1
                Else
                    stateflag = 0
                    Message = True
                    errors = errors + stategis + "  "
                End If
            Else
                stateflag = 0
            End If

            ' Without a climate or a structure layer, the whole map is switched off, even if the
            ' hydro, division or state layers were found. For example, a found hydrogis alone
            ' still ends with every flag 0 and this warning. The list in errors is not shown in
            ' this case.
            If climflag = 0 And strucflag = 0 Then
                showgisflag = False
                gisflag = 0
                climflag = 0
                strucflag = 0
                hydroflag = 0
                divflag = 0
                stateflag = 0
                MyMsgBoxPrompt = "Warning:  GIS shape files were specified but the climate and structure shape files could not be loaded, therefore no map will be shown."
                MyMsgBoxStyle = MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCU - Loading GIS data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Else
                ' If at least one of climate or structure loaded, the missing layers are reported
                ' together in one message, and the layers that were found stay enabled.
                If Message Then
                    MyMsgBoxPrompt = "Warning:  The following GIS shape files were specified but not found: " + errors
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                    MyMsgBoxTitle = "StateCU - Loading GIS data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                End If
            End If
        End If

    End Sub
End Module
