Option Strict Off
Option Explicit On

Imports System.IO

Partial Module PublicFunctions

    '**********************************************************
    'CreateKBCFileFromTargetDataset
    'Creates a Blaney-Criddle crop coefficient (*.kbc) file from the
    'blaney_criddle_crop_coefficient_list and blaney_criddle_crop_coefficients
    'tables in the StateCUTargetDataSet, in the layout frmCropCoef.SaveKBCfile
    'writes and GetCropListFromKBCfile reads:
    '   the title "Crop Coefficient Curves", the number of crops, then for each
    '   crop "<n> <crop name> <Day|Percent> <cu method flag>" followed by one
    '   "<x> <coefficient>" record per growth curve point.
    '**********************************************************
    Public Sub CreateKBCFileFromTargetDataset(ByVal myFileName As String)

        Dim i As Integer
        Dim rowList() As DataRow

        Call CompleteStateCUFileName(myFileName)
        Dim sw As New StreamWriter(myFileName)

        'write the file header
        sw.WriteLine("# Created by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        rowList = StateCUTargetDataSet.Tables("table_list").Select("name = 'blaney_criddle_crop_coefficient_list'")
        For i = 1 To rowList.Length
            sw.WriteLine("# " & rowList(i - 1).Item("note").ToString)
        Next
        sw.WriteLine("# ------------------------------------------------ ")

        'copied comment records are written as they were read
        Dim copiedRow As DataRow
        For Each copiedRow In StateCUTargetDataSet.Tables("kbc_copied_records").Rows
            sw.WriteLine(copiedRow.Item("record_text"))
        Next

        sw.WriteLine("Crop Coefficient Curves")

        ' Crops are numbered 1, 2, ... in crop_index order; each one's curve points follow its
        ' name record in growth_curve_x order.
        Dim cropRows() As DataRow = StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list").Select("", "crop_index")
        sw.WriteLine(VB6.Format(cropRows.Length, "##"))
        For i = 1 To cropRows.Length
            With cropRows(i - 1)
                sw.WriteLine(VB6.Format(i, "##") & " " & Trim(.Item("crop_name")) & " " & Trim(.Item("coefficient_type")) & " " & .Item("cu_method_flag"))
                For Each pointRow As DataRow In StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficients").Select("crop_index = " & .Item("crop_index"), "growth_curve_x")
                    sw.WriteLine(VB6.Format(pointRow.Item("growth_curve_x"), "##0").PadRight(7) & CSng(pointRow.Item("growth_curve_y")).ToString)
                Next
            End With
        Next

        sw.Close()

    End Sub

    '**********************************************************
    'CreateCCHFileFromTargetDataset
    'Creates a crop characteristics (*.cch) file from the crop_characteristics
    'table in the StateCUTargetDataSet, in the layout that
    'CreateCCHFileFromHydroBaseWebService writes and LoadCCHFileIntoSourceDataset
    'reads: the crop name in 30 columns, a blank, then right-justified 6-column
    'fields. The two alfalfa cutting fields are written only where they are set.
    'myFileName = file to be created (datapath is put in front of a bare name)
    'myCommentRecord = record to put in as the first record in file
    '**********************************************************
    Public Sub CreateCCHFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        Dim i As Integer
        Dim rowList() As DataRow

        Call CompleteStateCUFileName(myFileName)
        Dim sw As New StreamWriter(myFileName)

        sw.WriteLine(myCommentRecord)
        rowList = StateCUTargetDataSet.Tables("table_list").Select("name = 'crop_characteristics'")
        For i = 1 To rowList.Length
            sw.WriteLine("# " & rowList(i - 1).Item("note").ToString)
        Next

        'copied comment records are written as they were read
        Dim copiedRow As DataRow
        For Each copiedRow In StateCUTargetDataSet.Tables("cch_copied_records").Rows
            sw.WriteLine(copiedRow.Item("record_text"))
        Next

        For Each cropRow As DataRow In StateCUTargetDataSet.Tables("crop_characteristics").Select("", "crop_index")
            With cropRow
                Dim record As String = Left(.Item("crop_name") & Space(30), 30) & " " &
                    Format(.Item("crop_index"), "#0").PadLeft(6) &
                    Format(.Item("PlantingMonth"), "#0").PadLeft(6) &
                    Format(.Item("PlantingDay"), "#0").PadLeft(6) &
                    Format(.Item("HarvestMonth"), "#0").PadLeft(6) &
                    Format(.Item("HarvestDay"), "#0").PadLeft(6) &
                    Format(.Item("DaysToFullCover"), "##0").PadLeft(6) &
                    Format(.Item("SeasonLength"), "##0").PadLeft(6) &
                    Format(.Item("EarlyMoistureTempF"), "##0.##").PadLeft(6) &
                    Format(.Item("LateMoistureTempF"), "##0.##").PadLeft(6) &
                    Format(.Item("MADLevel"), "##0.##").PadLeft(6) &
                    Format(.Item("RootZoneInit"), "0.0#").PadLeft(6) &
                    Format(.Item("RootZoneMax"), "0.0#").PadLeft(6) &
                    Format(.Item("AWHCapacity"), "0.0#").PadLeft(6) &
                    Format(.Item("MaxApplDepth"), "0.0#").PadLeft(6) &
                    Format(.Item("SpringFrostDateFlag"), "#0").PadLeft(6) &
                    Format(.Item("FallFrostDateFlag"), "#0").PadLeft(6)
                If Not IsDBNull(.Item("AlfalfaCut2Days")) Then
                    record = record & Format(.Item("AlfalfaCut2Days"), "##0").PadLeft(6) & Format(.Item("AlfalfaCut3Days"), "##0").PadLeft(6)
                End If
                sw.WriteLine(record)
            End With
        Next

        sw.Close()

    End Sub

End Module
