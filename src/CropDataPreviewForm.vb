''' <summary>
''' Shows the stored characteristics of one crop as a read-only two-column list of parameter names
''' and values. The caller sets CropName before the form loads. The Load handler looks up that crop
''' in the shared crop_characteristics table, copies selected fields into a new two-column table,
''' and binds that table to the grid.
''' </summary>
Public Class CropDataPreviewForm
    ''' <summary>
    ''' Backing field for CropName; it is read only when the form loads, so later changes do not
    ''' refresh the grid.
    ''' </summary>
    Private crop_name As String
    Public Property CropName() As String
        Get
            Return crop_name
        End Get
        Set(ByVal value As String)
            crop_name = value
        End Set
    End Property

    Private Sub CropDataPreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the cursor to an hour glass
        Me.Cursor = Cursors.WaitCursor
        ' The Finally block restores the normal cursor even when the lookup or binding throws.
        Try

        ' Single quotes are doubled so the name stays one literal in the filter; for example,
        ' O'Neil becomes 'O''Neil'. A Nothing name is matched as an empty string.
        Dim rows() As DataRow = PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Select("crop_name = '" & If(crop_name, "").Replace("'", "''") & "'")
        ' Both columns are String, so numeric and text fields share one value column.
        Dim dt As New DataTable
        With dt
            .Columns.Add("parameter", GetType(String))
            .Columns.Add("value", GetType(String))
        End With
        ' Manually build the DataTable rows
        Dim dr As DataRow
        dr = dt.NewRow
        dr("parameter") = "Crop Name"
        ' The displayed name comes from the property, not from the matched row.
        dr("value") = crop_name
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Planting Month"
        ' All values below read rows(0), so at least one matching row is needed, and only the
        ' first match is shown if the name repeats.
        dr("value") = rows(0)("PlantingMonth")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Planting Day"
        dr("value") = rows(0)("PlantingDay")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Harvest Month"
        dr("value") = rows(0)("HarvestMonth")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Harvest Day"
        dr("value") = rows(0)("HarvestDay")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Days to Full Cover (not used by Blaney-Criddle, used by PM)"
        dr("value") = rows(0)("DaysToFullCover")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Length of Season"
        dr("value") = rows(0)("SeasonLength")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Temperature Early Moisture (F) (source: generally SCS TR-21)"
        dr("value") = rows(0)("EarlyMoistureTempF")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Temperature Late Moisture (F) (source: generally SCS TR-21)"
        dr("value") = rows(0)("LateMoistureTempF")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Management Allowable Deficit Level (source: ASCE Manual 70; parameter not used in StateCU)"
        dr("value") = rows(0)("MADLevel")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Initial Root Zone Depth (ft) (source: ASCE Manual 70)"
        dr("value") = rows(0)("RootZoneInit")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Maximum Root Zone Depth (ft) (source: ASCE Manual 70)"
        dr("value") = rows(0)("RootZoneMax")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Available Water Holding Capacity"
        dr("value") = rows(0)("AWHCapacity")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Maximum Application Depth (inch)"
        dr("value") = rows(0)("MaxApplDepth")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Spring Frost Date Flag (0-mean,1-28 deg,2-32 deg)"
        ' The flag is shown as its raw code; the label gives its meaning.
        dr("value") = rows(0)("SpringFrostDateFlag")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Fall Frost Date Flag (0-mean,1-28 deg,2-32 deg)"
        dr("value") = rows(0)("FallFrostDateFlag")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Days between 1st 2nd cuts for alfalfa"
        dr("value") = rows(0)("AlfalfaCut2Days")
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr("parameter") = "Days between 2nd 3rd cuts for alfalfa"
        dr("value") = rows(0)("AlfalfaCut3Days")
        dt.Rows.Add(dr)
        With DataGridView1
            ' Binding creates grid columns named after the table columns, which is why the lines
            ' below look them up by name.
            .DataSource = dt
            With .Columns("parameter")
                .HeaderText = "Parameter Name"
                ' In the following, don't reference by numbers, since .DisplayIndex is default but want to avoid mistakes
                .Width = 300
                .DisplayIndex = 0
            End With
            With .Columns("value")
                .HeaderText = "Value"
                .Width = 100
                .DisplayIndex = 1
            End With
        End With

        Me.Text = "StateCU: Crop information."

        ' Reset the cursor
        Finally
        ' Runs whether or not the load succeeded.
        Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
