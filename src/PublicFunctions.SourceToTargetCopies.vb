Option Strict Off
Option Explicit On

''' <summary>
''' The wizard's scenario_type values: 0 is the climate station scenario, any other value the
''' structure (water supply) scenario.
''' </summary>
Public Enum ScenarioTypes
    climateStation = 0
    waterSupplyStructure = 1
End Enum

Partial Module PublicFunctions

    ''' <summary>
    ''' The common dialog's Cancel error code, as the VB6 CommonDialog control raised it.
    ''' </summary>
    Public Const cdlCancel As Integer = 32755

    ''' <summary>
    ''' The file name without its folder: the text after the last "\", "/" or ":". "" gives "".
    ''' </summary>
    Public Function RemovePath(ByVal fullPath As String) As String
        Dim i As Integer
        For i = Len(fullPath) To 1 Step -1
            If InStr("\/:", Mid(fullPath, i, 1)) > 0 Then Exit For
        Next i
        Return Mid(fullPath & "", i + 1)
    End Function

    ''' <summary>
    ''' The number of digits left of the decimal point in the absolute value: 12345.6 has 5, and
    ''' values below 1 have 0.
    ''' </summary>
    Public Function digits_on_left(ByVal value As Single) As Integer
        Dim whole As Double = Math.Floor(Math.Abs(CDbl(value)))
        If whole < 1 Then Return 0
        Return whole.ToString("0").Length
    End Function

    ''' <summary>
    ''' Splits a crop name such as "WHEAT_FALL.TR21" at the last delimiter into its base name and
    ''' its coefficient method extension. A name without the delimiter is all base name with an
    ''' empty extension. Only an empty name cannot be parsed.
    ''' </summary>
    Public Function ParseCropName(ByVal cropName As String, ByVal delimiter As String, ByRef baseName As String, ByRef extension As String) As Boolean
        cropName = Trim(cropName & "")
        If cropName = "" Then Return False
        Dim position As Integer = InStrRev(cropName, delimiter)
        If position = 0 Then
            baseName = cropName
            extension = ""
        Else
            baseName = Left(cropName, position - 1)
            extension = Mid(cropName, position + Len(delimiter))
        End If
        Return True
    End Function

    ''' <summary>
    ''' The long description of a crop name extension (coefficient method), from the token_crop_*
    ''' pairs. An unknown extension is returned as it is.
    ''' </summary>
    Public Function GetLongCropNameExtension(ByVal extension As String) As String
        Select Case UCase(Trim(extension))
            Case token_crop_tr21_short : Return token_crop_tr21_long
            Case token_crop_ccup_short : Return token_crop_ccup_long
            Case token_crop_cclp_short : Return token_crop_cclp_long
            Case token_crop_ccrg_short : Return token_crop_ccrg_long
            Case token_crop_dwha_short : Return token_crop_dwha_long
            Case token_crop_ugha_short : Return token_crop_ugha_long
            Case token_crop_pochop_short : Return token_crop_pochop_long
            Case token_crop_ha_short : Return token_crop_ha_long
            Case token_crop_ccha_short : Return token_crop_ccha_long
            Case token_crop_ascepm_short : Return token_crop_ascepm_long
            Case Else : Return extension
        End Select
    End Function

    ''' <summary>
    ''' Turns a HydroBase land use name such as "Wheat Fall" into the official crop characteristics
    ''' name with the TR21 coefficients, "WHEAT_FALL.TR21".
    ''' </summary>
    Public Function ConvertCropNameToOfficalName(ByVal landUse As String) As String
        Return Replace(UCase(Trim(landUse & "")), " ", "_") & "." & token_crop_tr21_short
    End Function

    Public Function GetUserName() As String
        Return Environment.UserName
    End Function

    ''' <summary>
    ''' Replaces the target data set's copy of each named table with the source rows, leaving out
    ''' rows deleted in the source, together with the table_list notes of those tables, so that the
    ''' Create*FileFromTargetDataset writers see the current data.
    ''' </summary>
    Private Sub CopyTablesFromSourceToTargetDataset(ByVal ParamArray tableNames() As String)
        Dim sourceList As DataTable = StateCUSourceDataSet.Tables("table_list")
        Dim targetList As DataTable = StateCUTargetDataSet.Tables("table_list")
        For Each tableName As String In tableNames
            Dim target As DataTable = StateCUTargetDataSet.Tables(tableName)
            target.Clear()
            For Each row As DataRow In StateCUSourceDataSet.Tables(tableName).Rows
                If row.RowState <> DataRowState.Deleted Then target.ImportRow(row)
            Next
            Dim selection As String = "name = '" & tableName & "'"
            For Each row As DataRow In targetList.Select(selection)
                targetList.Rows.Remove(row)
            Next
            For Each row As DataRow In sourceList.Select(selection)
                targetList.ImportRow(row)
            Next
        Next
    End Sub

    Public Sub CopyRCUCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("rcu_copied_records")
    End Sub

    Public Sub CopyRCUFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("scenario_files")
    End Sub

    Public Sub CopySTRFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures", "structures_to_climate_stations")
    End Sub

    Public Sub CopyCLIFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("climate_stations")
    End Sub

    Public Sub CopyDDDCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("ddd_copied_records")
    End Sub

    Public Sub CopyDDDFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures_daily_ddd")
    End Sub

    Public Sub CopyDDHCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("ddh_copied_records")
    End Sub

    Public Sub CopyDDHFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures_diversions")
    End Sub

    Public Sub CopyPVHCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("pvh_copied_records")
    End Sub

    Public Sub CopyPVHFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures_pumping")
    End Sub

    Public Sub CopyPDYCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("pdy_copied_records")
    End Sub

    Public Sub CopyPDYFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_pdy")
    End Sub

    Public Sub CopySOLCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("sol_copied_records")
    End Sub

    Public Sub CopySOLFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_sol")
    End Sub

    Public Sub CopyTMNCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("tmn_copied_records")
    End Sub

    Public Sub CopyTMNFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_tmn")
    End Sub

    Public Sub CopyTMXCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("tmx_copied_records")
    End Sub

    Public Sub CopyTMXFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_tmx")
    End Sub

    Public Sub CopyVAPCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("vap_copied_records")
    End Sub

    Public Sub CopyVAPFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_vap")
    End Sub

    Public Sub CopyWNDCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("wnd_copied_records")
    End Sub

    Public Sub CopyWNDFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_daily_wnd")
    End Sub

    Public Sub CopyTMPCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("tmp_copied_records")
    End Sub

    Public Sub CopyTMPFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_meantemp")
    End Sub

    Public Sub CopyPPTCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("ppt_copied_records")
    End Sub

    Public Sub CopyPPTFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_precip")
    End Sub

    Public Sub CopyFDCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("fd_copied_records")
    End Sub

    Public Sub CopyFDFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("stations_frostdate")
    End Sub

    Public Sub CopyCDSCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("cds_copied_records")
    End Sub

    Public Sub CopyCDSFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures_to_crops")
    End Sub

    Public Sub CopyIPYCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("ipy_copied_records")
    End Sub

    Public Sub CopyIPYFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("structures_efficiency", "structures_irrigation_method", "structures_max_pumping", "structures_gwmode")
    End Sub

    Public Sub CopyCCHCopiedRecordsFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("cch_copied_records")
    End Sub

    Public Sub CopyCCHFileFromSourceToTargetDataset()
        CopyTablesFromSourceToTargetDataset("crop_characteristics")
    End Sub

End Module
