' Builds, in code, the in-memory schema of the program's shared data sets and then derives one
' more from them. A single function adds named tables to StateCUDataSet (token lookups, crop name
' parts and wizard selection lists) and to StateCUSourceDataSet (copied-record buffers, a scenario
' file list, and structure, climate station, crop and coefficient tables). It gives each table
' typed columns, empty-string or zero defaults, uniqueness, non-null rules and composite primary
' keys. Only after the source schema is complete does it clone that schema into
' StateCUTargetDataSet, so the clone must stay last. None of these tables exist until the function
' has run.
Partial Module PublicFunctions

    'WARNING: If new table is added to StateCUSourceDataSet or columns are modified without 
    '         updating this method, syncronization will not work properly
    Public Function bInitializeDataTables() As Boolean
        ' Returns True on every path that reaches the end, and no branch returns False, so failure
        ' shows up only as an exception. For example, DataTableCollection.Add raises
        ' DuplicateNameException when a table of that name already exists, which is what happens
        ' if this method runs a second time against the same data sets.
        Dim BuiltDataTable As DataTable
        Dim BuiltDataColumn As DataColumn
        Dim BuiltColumnsCollection As DataColumnCollection
        ' PrimaryKeyArray holds the columns for keys of up to three columns, and PrimaryKeyArray5
        ' holds them for the four-column daily keys. ReDim without Preserve allocates a fresh
        ' array each time, so refilling it for the next table leaves the array already handed to
        ' the previous table's PrimaryKey untouched.
        Dim PrimaryKeyArray() As DataColumn
        Dim PrimaryKeyArray5() As DataColumn
        Dim nCU As DataSet
        Dim nCUTarget As DataSet
        ' nCU is only a local alias, so every table and column added through it lands in the
        ' shared StateCUDataSet itself. StateCUDataSet must already reference a DataSet; if it is
        ' Nothing, the first Tables call throws NullReferenceException.
        nCU = StateCUDataSet
        'create tables for cu data set
        nCU.Tables.Add("rcu_file_tokens")
        ' The tables are all added empty first, and each block below then fetches its table by
        ' name. A block's name must match a name added here: the collection indexer returns
        ' Nothing for an unknown name, and the following .Columns access would then throw.
        nCU.Tables.Add("output_parameter_tokens")
        nCU.Tables.Add("crop_names_base")
        nCU.Tables.Add("crop_names_extension")
        nCU.Tables.Add("wizard_crop_list")
        nCU.Tables.Add("wizard_structure_list")
        nCU.Tables.Add("wizard_structure_diversion_list")
        nCU.Tables.Add("wizard_structure_info")
        nCU.Tables.Add("wizard_options_selected")

        '
        'build table def for rcu_file_tokens in data set
        BuiltDataTable = nCU.Tables("rcu_file_tokens")
        ' Each block uses the same steps: fetch the table, add typed columns through its column
        ' collection, then set rules on individual columns. Unique = True places a
        ' UniqueConstraint on token, so adding a second row whose token is already present raises
        ' ConstraintException.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("token", GetType(String))
        BuiltColumnsCollection.Add("note", GetType(String))
        ' Clearing these locals only drops the local references. The tables and columns stay owned
        ' by the data set, so this has no effect on the schema being built.
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("token")
        BuiltDataColumn.Unique = True
        ' With a DefaultValue of an empty string, a row created by NewRow starts with "" in this
        ' column rather than DBNull. Code reading the column can then compare strings without
        ' first testing for DBNull.
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("note")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for output_parameter_tokens in data set
        BuiltDataTable = nCU.Tables("output_parameter_tokens")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Only long_token is unique, so two rows may share a short_token, but a long_token may
        ' appear only once. For example, long tokens "A1" and "A2" may both carry short token "A",
        ' while a second "A1" row is rejected.
        BuiltColumnsCollection.Add("long_token", GetType(String))
        BuiltColumnsCollection.Add("short_token", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("long_token")
        BuiltDataColumn.Unique = True
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("short_token")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for crop_names_base in data set
        BuiltDataTable = nCU.Tables("crop_names_base")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The base column is the table's only uniqueness rule, and the note column defaults to an
        ' empty string.
        BuiltColumnsCollection.Add("base", GetType(String))
        BuiltColumnsCollection.Add("note", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("base")
        BuiltDataColumn.Unique = True
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("note")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for crop_names_extension in data set
        BuiltDataTable = nCU.Tables("crop_names_extension")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The extension column must be unique, while long_name and note may repeat. Both of those
        ' default to empty strings, so a new row has no DBNull text fields.
        BuiltColumnsCollection.Add("extension", GetType(String))
        BuiltColumnsCollection.Add("long_name", GetType(String))
        BuiltColumnsCollection.Add("note", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("extension")
        BuiltDataColumn.Unique = True
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("long_name")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("note")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for wizard_crop_list in data set
        BuiltDataTable = nCU.Tables("wizard_crop_list")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The defaults below make a freshly created row an unselected crop with an empty name and
        ' zero acres. Because crop_name is unique, only one such blank row can be added before its
        ' name is changed.
        BuiltColumnsCollection.Add("select_crop", GetType(System.Boolean))
        BuiltColumnsCollection.Add("crop_name", GetType(String))
        BuiltColumnsCollection.Add("crop_acres", GetType(Single))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("crop_name")
        BuiltDataColumn.Unique = True
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("select_crop")
        BuiltDataColumn.DefaultValue = False
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("crop_acres")
        BuiltDataColumn.DefaultValue = 0.0#
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for wizard_structure_list in data set
        BuiltDataTable = nCU.Tables("wizard_structure_list")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The column set repeats the structures table in StateCUSourceDataSet, minus
        ' structure_index, climate_station_count and avail_water_content and plus division. Rows
        ' are kept unique by wdid.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("name", GetType(String))
        BuiltColumnsCollection.Add("region1", GetType(String))
        BuiltColumnsCollection.Add("region2", GetType(String))
        BuiltColumnsCollection.Add("elevation", GetType(Single))
        BuiltColumnsCollection.Add("latitude", GetType(Single))
        BuiltColumnsCollection.Add("longitude", GetType(Single))
        ' Division is an Int16, so stored values must lie between -32768 and 32767. Larger values
        ' cannot be stored in the column.
        BuiltColumnsCollection.Add("division", GetType(Int16))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("wdid")
        BuiltDataColumn.Unique = True
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("name")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("region1")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("region2")
        BuiltDataColumn.DefaultValue = ""
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("elevation")
        ' These numeric defaults mean a new structure row reads as zero elevation and zero
        ' coordinates rather than DBNull. Code using the table cannot tell an unset location from
        ' a real zero by checking for DBNull.
        BuiltDataColumn.DefaultValue = 0.0#
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("latitude")
        BuiltDataColumn.DefaultValue = 0.0#
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("longitude")
        BuiltDataColumn.DefaultValue = 0.0#
        BuiltDataColumn = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("division")
        BuiltDataColumn.DefaultValue = 0
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        '
        'build table def for wizard_structure_diversion_list in data set
        BuiltDataTable = nCU.Tables("wizard_structure_diversion_list")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Unlike the wizard tables above, this one sets no DefaultValue, so a NewRow starts with
        ' DBNull in every column that is not part of the key.
        BuiltColumnsCollection.Add("select_div", GetType(System.Boolean))
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("div_index", GetType(Int16))
        BuiltColumnsCollection.Add("measurementNum", GetType(Int32))
        BuiltColumnsCollection.Add("measurementType", GetType(String))
        BuiltColumnsCollection.Add("identifier", GetType(String))
        BuiltColumnsCollection.Add("quality", GetType(String))
        BuiltColumnsCollection.Add("source", GetType(String))
        BuiltColumnsCollection.Add("type", GetType(String))
        BuiltColumnsCollection.Add("timeStep", GetType(String))
        BuiltColumnsCollection.Add("measurementCount", GetType(Int32))
        BuiltColumnsCollection.Add("startYear", GetType(Int32))
        BuiltColumnsCollection.Add("endYear", GetType(Int32))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        ' The key is wdid plus div_index. One structure may list many diversion records as long as
        ' each has its own div_index. Rows (W, 1) and (W, 2) coexist, but a second (W, 1) raises
        ' ConstraintException. Setting a primary key also makes both columns reject DBNull.
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("div_index")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable = Nothing
        '
        'build table def for wizard_options_selected in set
        BuiltDataTable = nCU.Tables("wizard_options_selected")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The table offers one value column per type (Boolean, Int16, Single, String) alongside a
        ' value_type text column. This method sets no rule tying value_type to which value column
        ' is filled.
        BuiltColumnsCollection.Add("name", GetType(String))
        BuiltColumnsCollection.Add("value_type", GetType(String))
        BuiltColumnsCollection.Add("value_boolean", GetType(System.Boolean))
        BuiltColumnsCollection.Add("value_int16", GetType(Int16))
        BuiltColumnsCollection.Add("value_single", GetType(Single))
        BuiltColumnsCollection.Add("value_string", GetType(String))
        BuiltColumnsCollection.Add("note", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataColumn = BuiltDataTable.Columns("name")
        ' Name is unique and no column has a default. Apart from name, every column of a new row
        ' is DBNull until it is assigned.
        BuiltDataColumn.Unique = True
        BuiltDataColumn = Nothing
        BuiltDataTable = Nothing
        ' Only the local alias is cleared here. StateCUDataSet keeps the tables built above.
        nCU = Nothing

        ' Despite its name, nCUTarget refers to StateCUSourceDataSet. Everything from here to the
        ' clone defines the source schema, which is later copied into StateCUTargetDataSet.
        nCUTarget = StateCUSourceDataSet
        'create tables
        nCUTarget.Tables.Add("table_list")
        nCUTarget.Tables.Add("copied_records")

        ' Nineteen named copied-record tables follow the general copied_records table. Each of the
        ' twenty receives the same two-column layout below.
        nCUTarget.Tables.Add("rcu_copied_records")
        nCUTarget.Tables.Add("str_copied_records")
        nCUTarget.Tables.Add("cli_copied_records")
        nCUTarget.Tables.Add("cds_copied_records")
        nCUTarget.Tables.Add("tmp_copied_records")
        nCUTarget.Tables.Add("ppt_copied_records")
        nCUTarget.Tables.Add("fd_copied_records")
        nCUTarget.Tables.Add("ipy_copied_records")
        nCUTarget.Tables.Add("ddh_copied_records")
        nCUTarget.Tables.Add("pvh_copied_records")
        nCUTarget.Tables.Add("cch_copied_records")
        nCUTarget.Tables.Add("kbc_copied_records")
        nCUTarget.Tables.Add("tmx_copied_records")
        nCUTarget.Tables.Add("tmn_copied_records")
        nCUTarget.Tables.Add("pdy_copied_records")
        nCUTarget.Tables.Add("vap_copied_records")
        nCUTarget.Tables.Add("wnd_copied_records")
        nCUTarget.Tables.Add("sol_copied_records")
        nCUTarget.Tables.Add("ddd_copied_records")

        nCUTarget.Tables.Add("scenario_files") 'contains a list of baseline and proposed files 

        ' The structure and station tables below are later given monthly or daily keys. Their ids
        ' (wdid for structures, id for stations) are the columns that tie the lookup tables to the
        ' time-series tables.
        nCUTarget.Tables.Add("structures")
        nCUTarget.Tables.Add("structures_diversions")
        nCUTarget.Tables.Add("structures_pumping")
        nCUTarget.Tables.Add("structures_daily_ddd")
        nCUTarget.Tables.Add("climate_stations")
        nCUTarget.Tables.Add("stations_meantemp")
        nCUTarget.Tables.Add("stations_precip")
        nCUTarget.Tables.Add("stations_frostdate")
        nCUTarget.Tables.Add("stations_daily_tmx")
        nCUTarget.Tables.Add("stations_daily_tmn")
        nCUTarget.Tables.Add("stations_daily_pdy")
        nCUTarget.Tables.Add("stations_daily_vap")
        nCUTarget.Tables.Add("stations_daily_wnd")
        nCUTarget.Tables.Add("stations_daily_sol")
        '
        nCUTarget.Tables.Add("structures_to_climate_stations")
        nCUTarget.Tables.Add("structures_to_crops")
        nCUTarget.Tables.Add("structures_efficiency")
        nCUTarget.Tables.Add("structures_irrigation_method")
        nCUTarget.Tables.Add("structures_max_pumping")
        nCUTarget.Tables.Add("structures_gwmode")
        nCUTarget.Tables.Add("crop_characteristics")
        nCUTarget.Tables.Add("blaney_criddle_crop_coefficient_list")
        nCUTarget.Tables.Add("blaney_criddle_crop_coefficients")

        'build table def table_list
        BuiltDataTable = nCUTarget.Tables("table_list")
        ' A table_list row is identified by its name, and a duplicate name raises
        ' ConstraintException. The note column is free text with no default.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("name", GetType(String))
        BuiltColumnsCollection.Add("note", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("name").Unique = True
        BuiltDataTable = Nothing
        '
        'build table def copied_records
        'These tables are used as general-purpose tables to match with a single record against multiple records 
        BuiltDataTable = nCUTarget.Tables("copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' record_index is an Int16, so each copied-record table can index at most from -32768 to
        ' 32767. Uniqueness allows one row per index, which means the same index cannot appear
        ' twice in a single table.
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        ' This layout is written out again for every copied-record table rather than shared.
        ' Changing the record columns means editing each of the twenty blocks the same way.
        BuiltDataTable = nCUTarget.Tables("rcu_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("str_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("cli_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("cds_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        ' As in the other copied-record blocks, only record_index is constrained; record_text
        ' accepts DBNull and duplicates.
        BuiltDataTable = nCUTarget.Tables("tmp_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("ppt_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("fd_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("ipy_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("ddh_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("pvh_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        ' The same two-column layout and unique index as the blocks above.
        BuiltDataTable = nCUTarget.Tables("cch_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("kbc_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("tmx_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("tmn_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        ' The daily copied-record tables (tmx through ddd) use the same Int16 index, so they carry
        ' the same 32767-entry ceiling on positive indexes.
        BuiltDataTable = nCUTarget.Tables("pdy_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("vap_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("wnd_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        BuiltDataTable = nCUTarget.Tables("sol_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        ' This is the last copied-record table; its layout matches the nineteen before it.
        BuiltDataTable = nCUTarget.Tables("ddd_copied_records")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("record_index", GetType(Int16))
        BuiltColumnsCollection.Add("record_text", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("record_index").Unique = True
        BuiltDataTable = Nothing

        'build table def scenario_files
        BuiltDataTable = nCUTarget.Tables("scenario_files")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Each scenario file is identified by a unique token. A row may therefore name one file
        ' per token, while the same file_name may be listed under several tokens.
        BuiltColumnsCollection.Add("token", GetType(String))
        BuiltColumnsCollection.Add("file_name", GetType(String))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("token").Unique = True
        ' A scenario_files row added without a file_name raises NoNullAllowedException, because
        ' that column is the only one here that rejects DBNull.
        BuiltDataTable.Columns("file_name").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures in target
        BuiltDataTable = nCUTarget.Tables("structures")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Only wdid is declared unique below, so structure_index values may repeat or be DBNull.
        ' Structures are identified by wdid, not by index.
        BuiltColumnsCollection.Add("structure_index", GetType(Int16))
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("name", GetType(String))
        BuiltColumnsCollection.Add("region1", GetType(String))
        BuiltColumnsCollection.Add("region2", GetType(String))
        BuiltColumnsCollection.Add("elevation", GetType(Single))
        BuiltColumnsCollection.Add("latitude", GetType(Single))
        BuiltColumnsCollection.Add("longitude", GetType(Single))
        BuiltColumnsCollection.Add("climate_station_count", GetType(Int16))
        BuiltColumnsCollection.Add("avail_water_content", GetType(Single))
        BuiltColumnsCollection = Nothing
        '
        BuiltDataTable.Columns("wdid").Unique = True
        BuiltDataTable = Nothing
        '
        'build table def for structure diversions in target
        BuiltDataTable = nCUTarget.Tables("structures_diversions")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("diversion", GetType(Single))
        BuiltColumnsCollection = Nothing
        ' The key is wdid, year and month: one diversion value per structure per month. Two rows
        ' for the same structure and year with months 4 and 5 coexist, but a repeat of month 5
        ' raises ConstraintException. Since all three columns are Int16 or String key columns,
        ' none may be DBNull.
        ReDim PrimaryKeyArray(3)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray(2) = BuiltDataTable.Columns("month")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        ' The measured value is required as well, so a key with no diversion cannot be stored.
        BuiltDataTable.Columns("diversion").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structure diversions in pumping
        BuiltDataTable = nCUTarget.Tables("structures_pumping")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("pumping", GetType(Single))
        BuiltColumnsCollection = Nothing
        ' Pumping uses exactly the monthly layout and key of structures_diversions, with pumping
        ' as the required value.
        ReDim PrimaryKeyArray(3)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray(2) = BuiltDataTable.Columns("month")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("pumping").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structure daily diversions
        BuiltDataTable = nCUTarget.Tables("structures_daily_ddd")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("diversion", GetType(Single))
        BuiltColumnsCollection = Nothing
        ' Daily data adds day to the monthly key, so it needs the four-column array. Rows.Find on
        ' this table takes its values in the order wdid, year, month, day.
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("diversion").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for climate_stations
        BuiltDataTable = nCUTarget.Tables("climate_stations")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Stations are identified by a unique id string. The four Int16 year columns hold the
        ' start and end of the temperature and precipitation records and have no rules of their
        ' own.
        BuiltColumnsCollection.Add("station_index", GetType(Int16))
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("name", GetType(String))
        BuiltColumnsCollection.Add("region1", GetType(String))
        BuiltColumnsCollection.Add("region2", GetType(String))
        BuiltColumnsCollection.Add("elevation", GetType(Single))
        BuiltColumnsCollection.Add("latitude", GetType(Single))
        BuiltColumnsCollection.Add("longitude", GetType(Single))
        BuiltColumnsCollection.Add("tempstartyear", GetType(Int16))
        BuiltColumnsCollection.Add("tempendyear", GetType(Int16))
        BuiltColumnsCollection.Add("precipstartyear", GetType(Int16))
        BuiltColumnsCollection.Add("precipendyear", GetType(Int16))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("id").Unique = True
        BuiltDataTable = Nothing
        '
        BuiltDataTable = nCUTarget.Tables("stations_meantemp")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("meantemp", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(3)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray(2) = BuiltDataTable.Columns("month")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("meantemp").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        BuiltDataTable = nCUTarget.Tables("stations_precip")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("precip", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(3)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray(2) = BuiltDataTable.Columns("month")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("precip").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        BuiltDataTable = nCUTarget.Tables("stations_frostdate")
        ' A frost date table holds one row per station per year, so its key has only two columns.
        ' The eight Int16 columns form four month/day pairs.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("l28m", GetType(Int16))
        BuiltColumnsCollection.Add("l28d", GetType(Int16))
        BuiltColumnsCollection.Add("l32m", GetType(Int16))
        BuiltColumnsCollection.Add("l32d", GetType(Int16))
        BuiltColumnsCollection.Add("f32m", GetType(Int16))
        BuiltColumnsCollection.Add("f32d", GetType(Int16))
        BuiltColumnsCollection.Add("f28m", GetType(Int16))
        BuiltColumnsCollection.Add("f28d", GetType(Int16))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        ' All eight month/day values are required, so a year can only be stored with every pair
        ' filled in.
        BuiltDataTable.Columns("l28m").AllowDBNull = False
        BuiltDataTable.Columns("l28d").AllowDBNull = False
        BuiltDataTable.Columns("l32m").AllowDBNull = False
        BuiltDataTable.Columns("l32d").AllowDBNull = False
        BuiltDataTable.Columns("f32m").AllowDBNull = False
        BuiltDataTable.Columns("f32d").AllowDBNull = False
        BuiltDataTable.Columns("f28m").AllowDBNull = False
        BuiltDataTable.Columns("f28d").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries tmx
        BuiltDataTable = nCUTarget.Tables("stations_daily_tmx")
        ' Each of the six daily station tables uses the same four-column key of id, year, month
        ' and day, with one required value column whose name differs per table.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("temp", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("temp").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries tmn
        BuiltDataTable = nCUTarget.Tables("stations_daily_tmn")
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("temp", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("temp").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries pdy
        BuiltDataTable = nCUTarget.Tables("stations_daily_pdy")
        ' Daily precipitation reuses the key pattern, and its value column is named precip, like
        ' the monthly table's.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("precip", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("precip").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries wnd
        BuiltDataTable = nCUTarget.Tables("stations_daily_wnd")
        ' Wind speed follows the same daily key and requires its value.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("wind_spd", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("wind_spd").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries vap
        BuiltDataTable = nCUTarget.Tables("stations_daily_vap")
        ' Vapor pressure follows the same daily key and requires its value.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("vap_press", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("vap_press").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for daily timeseries sol
        BuiltDataTable = nCUTarget.Tables("stations_daily_sol")
        ' Solar radiation is the last daily station table, with the same key and a required value.
        BuiltColumnsCollection = BuiltDataTable.Columns
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("month", GetType(Int16))
        BuiltColumnsCollection.Add("day", GetType(Int16))
        BuiltColumnsCollection.Add("solar_rad", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray5(4)
        PrimaryKeyArray5(0) = BuiltDataTable.Columns("id")
        PrimaryKeyArray5(1) = BuiltDataTable.Columns("year")
        PrimaryKeyArray5(2) = BuiltDataTable.Columns("month")
        PrimaryKeyArray5(3) = BuiltDataTable.Columns("day")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray5
        BuiltDataTable.Columns("solar_rad").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'start building expanded structure cu tables
        '
        'build table def for structures_to_climate_stations
        BuiltDataTable = nCUTarget.Tables("structures_to_climate_stations")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' A structure can link to several stations and a station to several structures, but each
        ' wdid/id pair appears once. For example, (W, S1) and (W, S2) coexist, while a second (W,
        ' S1) raises ConstraintException.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("id", GetType(String))
        BuiltColumnsCollection.Add("temp_weight", GetType(Single))
        BuiltColumnsCollection.Add("precip_weight", GetType(Single))
        BuiltColumnsCollection.Add("temp_adj", GetType(Single))
        BuiltColumnsCollection.Add("precip_adj", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("id")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        ' The two weights and two adjustments are all required, so a link row cannot be stored
        ' with any of them missing.
        BuiltDataTable.Columns("temp_weight").AllowDBNull = False
        BuiltDataTable.Columns("precip_weight").AllowDBNull = False
        BuiltDataTable.Columns("temp_adj").AllowDBNull = False
        BuiltDataTable.Columns("precip_adj").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures_to_crops
        BuiltDataTable = nCUTarget.Tables("structures_to_crops")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Year is the first key column here, unlike the other structure tables, which lead with
        ' wdid. Rows.Find on this table therefore expects its values in the order year, wdid,
        ' crop_name.
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("crop_name", GetType(String))
        BuiltColumnsCollection.Add("acreage", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(3)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("year")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(2) = BuiltDataTable.Columns("crop_name")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        ' Acreage is required, so each year/structure/crop row must carry a number.
        BuiltDataTable.Columns("acreage").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures_efficiency
        BuiltDataTable = nCUTarget.Tables("structures_efficiency")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' One row per structure per year, holding three required efficiency values.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("canal_efficiency", GetType(Single))
        BuiltColumnsCollection.Add("flood_efficiency", GetType(Single))
        BuiltColumnsCollection.Add("sprinkler_efficiency", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("canal_efficiency").AllowDBNull = False
        BuiltDataTable.Columns("flood_efficiency").AllowDBNull = False
        BuiltDataTable.Columns("sprinkler_efficiency").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures_irrigation_method
        BuiltDataTable = nCUTarget.Tables("structures_irrigation_method")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' One row per structure per year. All four acreage split columns are required.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("sw_flood_acreage", GetType(Single))
        BuiltColumnsCollection.Add("sw_sprinkler_acreage", GetType(Single))
        BuiltColumnsCollection.Add("sw_gw_flood_acreage", GetType(Single))
        BuiltColumnsCollection.Add("sw_gw_sprinkler_acreage", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("sw_flood_acreage").AllowDBNull = False
        BuiltDataTable.Columns("sw_sprinkler_acreage").AllowDBNull = False
        BuiltDataTable.Columns("sw_gw_flood_acreage").AllowDBNull = False
        BuiltDataTable.Columns("sw_gw_sprinkler_acreage").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures_max_pumping
        BuiltDataTable = nCUTarget.Tables("structures_max_pumping")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' A single required maximum per structure per year, keyed like the efficiency table.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("max_monthly_pumping_af", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("max_monthly_pumping_af").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for structures_gwmode
        BuiltDataTable = nCUTarget.Tables("structures_gwmode")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' gwmode is stored as a required Int16 per structure per year. This method sets no range
        ' for it.
        BuiltColumnsCollection.Add("wdid", GetType(String))
        BuiltColumnsCollection.Add("year", GetType(Int16))
        BuiltColumnsCollection.Add("gwmode", GetType(Int16))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("wdid")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("year")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        BuiltDataTable.Columns("gwmode").AllowDBNull = False
        BuiltDataTable = Nothing

        'build table def for CROP_CHARACTERISTICS (CropDataTable.vb)
        BuiltDataTable = nCUTarget.Tables("crop_characteristics")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Crop rows are identified twice: by crop_index and by crop_name. Both are made unique
        ' below.
        BuiltColumnsCollection.Add("crop_index", GetType(Int16))
        BuiltColumnsCollection.Add("crop_name", GetType(String))
        BuiltColumnsCollection.Add("PlantingMonth", GetType(Int16))
        BuiltColumnsCollection.Add("PlantingDay", GetType(Int16))
        BuiltColumnsCollection.Add("HarvestMonth", GetType(Int16))
        BuiltColumnsCollection.Add("HarvestDay", GetType(Int16))
        BuiltColumnsCollection.Add("DaysToFullCover", GetType(Int16))
        BuiltColumnsCollection.Add("SeasonLength", GetType(Int16))
        BuiltColumnsCollection.Add("EarlyMoistureTempF", GetType(Single))
        BuiltColumnsCollection.Add("LateMoistureTempF", GetType(Single))
        BuiltColumnsCollection.Add("MADLevel", GetType(Single))
        BuiltColumnsCollection.Add("RootZoneInit", GetType(Single))
        BuiltColumnsCollection.Add("RootZoneMax", GetType(Single))
        BuiltColumnsCollection.Add("AWHCapacity", GetType(Single))
        BuiltColumnsCollection.Add("MaxApplDepth", GetType(Single))
        BuiltColumnsCollection.Add("SpringFrostDateFlag", GetType(Int16))
        BuiltColumnsCollection.Add("FallFrostDateFlag", GetType(Int16))
        BuiltColumnsCollection.Add("AlfalfaCut2Days", GetType(Int16))
        BuiltColumnsCollection.Add("AlfalfaCut3Days", GetType(Int16))

        BuiltColumnsCollection = Nothing
        'Not sure whether this should be the primary key.  Leave false for now.
        BuiltDataTable.Columns("crop_name").Unique = True
        ' The two unique constraints are checked separately, so a row is rejected if either its
        ' index or its name is already used. With no primary key, Rows.Find cannot be used on this
        ' table and raises MissingPrimaryKeyException.
        BuiltDataTable.Columns("crop_index").Unique = True
        ' Every planting, harvest, growth, moisture, root-zone and frost-flag value is required,
        ' so a crop row can only be added complete.
        BuiltDataTable.Columns("PlantingMonth").AllowDBNull = False
        BuiltDataTable.Columns("PlantingDay").AllowDBNull = False
        BuiltDataTable.Columns("HarvestMonth").AllowDBNull = False
        BuiltDataTable.Columns("HarvestDay").AllowDBNull = False
        BuiltDataTable.Columns("DaysToFullCover").AllowDBNull = False
        BuiltDataTable.Columns("SeasonLength").AllowDBNull = False
        BuiltDataTable.Columns("EarlyMoistureTempF").AllowDBNull = False
        BuiltDataTable.Columns("LateMoistureTempF").AllowDBNull = False
        BuiltDataTable.Columns("MADLevel").AllowDBNull = False
        BuiltDataTable.Columns("RootZoneInit").AllowDBNull = False
        BuiltDataTable.Columns("RootZoneMax").AllowDBNull = False
        BuiltDataTable.Columns("AWHCapacity").AllowDBNull = False
        BuiltDataTable.Columns("MaxApplDepth").AllowDBNull = False
        BuiltDataTable.Columns("SpringFrostDateFlag").AllowDBNull = False
        BuiltDataTable.Columns("FallFrostDateFlag").AllowDBNull = False
        ' AllowDBNull already defaults to True. These two lines leave the alfalfa cutting columns
        ' as the only optional ones in the table.
        BuiltDataTable.Columns("AlfalfaCut2Days").AllowDBNull = True
        BuiltDataTable.Columns("AlfalfaCut3Days").AllowDBNull = True
        BuiltDataTable = Nothing
        '
        'build table def for blaney_criddle_crop_coefficient_list table
        BuiltDataTable = nCUTarget.Tables("blaney_criddle_crop_coefficient_list")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' Each crop appears once in this list, with both crop_index and crop_name unique. Its
        ' coefficient_type and cu_method_flag are required.
        BuiltColumnsCollection.Add("crop_index", GetType(Int16))
        BuiltColumnsCollection.Add("crop_name", GetType(String))
        BuiltColumnsCollection.Add("coefficient_type", GetType(String))
        BuiltColumnsCollection.Add("cu_method_flag", GetType(Int16))
        BuiltColumnsCollection = Nothing
        BuiltDataTable.Columns("crop_index").Unique = True
        BuiltDataTable.Columns("crop_name").Unique = True
        BuiltDataTable.Columns("coefficient_type").AllowDBNull = False
        BuiltDataTable.Columns("cu_method_flag").AllowDBNull = False
        BuiltDataTable = Nothing
        '
        'build table def for blaney_criddle_crop_coefficients table
        BuiltDataTable = nCUTarget.Tables("blaney_criddle_crop_coefficients")
        BuiltColumnsCollection = BuiltDataTable.Columns
        ' The key crop_index plus growth_curve_x gives one y value per point on a crop's curve.
        ' Crop 3 may hold points x = 10 and x = 20, but a second (3, 10) row raises
        ' ConstraintException. The table has no DataRelation to the list table, so crop_index is
        ' not checked against it.
        BuiltColumnsCollection.Add("crop_index", GetType(Int16))
        BuiltColumnsCollection.Add("growth_curve_x", GetType(Int16))
        BuiltColumnsCollection.Add("growth_curve_y", GetType(Single))
        BuiltColumnsCollection = Nothing
        ReDim PrimaryKeyArray(2)
        PrimaryKeyArray(0) = BuiltDataTable.Columns("crop_index")
        PrimaryKeyArray(1) = BuiltDataTable.Columns("growth_curve_x")
        BuiltDataTable.PrimaryKey = PrimaryKeyArray
        ' The curve's y value is required, so a curve point cannot be stored without it.
        BuiltDataTable.Columns("growth_curve_y").AllowDBNull = False
        BuiltDataTable = Nothing

        ' By now the source schema is complete. The clone that follows copies its tables, columns,
        ' constraints and keys, but no rows, into StateCUTargetDataSet. A table added to the
        ' source after the clone would be missing from the target, and StateCUDataSet is not
        ' cloned at all.
        nCUTarget = Nothing

        '-----------------------------------------------------------------------------
        'set up nCU target tables to handle the table merges
        StateCUTargetDataSet = StateCUSourceDataSet.Clone()

        ' Reached only when every table and constraint was created without an exception.
        Return True
    End Function


End Module
