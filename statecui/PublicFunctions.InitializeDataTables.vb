' Builds the in-memory schema that the rest of the program fills: named DataTables with typed
' columns, default values, unique columns, non-null columns and composite primary keys, in
' StateCUDataSet and StateCUSourceDataSet. The first dataset holds tokens, crop name parts and RCU
' Wizard lists. The second holds scenario files, structures, climate stations, their monthly,
' daily and yearly series, crop data, and one copied-records table per record kind. Every table is
' created by name first and then fetched back by that same string to receive its columns, so the
' two strings must agree. Once the source schema is complete it is cloned without rows into
' StateCUTargetDataSet. The routine adds tables rather than replacing them, so a second run
' against the same datasets throws on the first duplicate table name.
Option Strict On
Option Explicit On

Partial Module PublicFunctions

    ''' <summary>
    ''' Returns True whenever it finishes; no path returns False, so any failure reaches the caller
    ''' only as an exception. Examples are a DuplicateNameException from Tables.Add when a table
    ''' name already exists, or a NullReferenceException if StateCUDataSet or StateCUSourceDataSet
    ''' is Nothing. It has to run before any code reads or fills these tables, because every later
    ''' lookup by table or column name depends on the names made here.
    ''' </summary>
    Public Function bInitializeDataTables() As Boolean
        '   operations: Initial set up of dataset

        With StateCUDataSet
            'make the tables
            .Tables.Add("rcu_file_tokens")
            .Tables.Add("output_parameter_tokens")

            'crop names to be used in Main Form
            .Tables.Add("crop_names_base")
            .Tables.Add("crop_names_extension")

            ' tables used by RCU Wizard
            .Tables.Add("wizard_crop_list")

            ' wizard_structure_list and wizard_structure_diversion_list both carry a wdid column.
            ' It is unique in the first and one half of a composite key in the second, so one
            ' listed structure may own several diversion rows.
            .Tables.Add("wizard_structure_list")
            .Tables.Add("wizard_structure_diversion_list")
            .Tables.Add("wizard_structure_info")

            ' option datatable
            .Tables.Add("wizard_options_selected")

            ' rcu_file_tokens table
            With .Tables("rcu_file_tokens")
                ' Two string columns, and both get an empty-string default below, so a row added
                ' without values holds "" rather than DBNull.
                With .Columns
                    .Add("token", GetType(String))
                    .Add("note", GetType(String))
                End With

                With .Columns("token")
                    ' Unique combined with a default of "" means at most one row may leave token
                    ' unset. If two rows both omit token, both get "" and adding the second throws
                    ' a ConstraintException.
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("note")
                    .DefaultValue = ""
                End With
            End With

            ' output_parameter_tokens table
            With .Tables("output_parameter_tokens")

                With .Columns
                    ' Only long_token is made unique, so each long token appears once while
                    ' several long tokens may share the same short_token.
                    .Add("long_token", GetType(String))
                    .Add("short_token", GetType(String))
                End With

                With .Columns("long_token")
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("short_token")
                    .DefaultValue = ""
                End With
            End With

            ' crop_names_base datatable
            With .Tables("crop_names_base")

                With .Columns
                    .Add("base", GetType(String))
                    .Add("note", GetType(String))
                End With

                With .Columns("base")
                    ' Same pattern as token above: one row per base name, and only one row can
                    ' rely on the empty default.
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("note")
                    .DefaultValue = ""
                End With
            End With

            ' crop_names_extension datatable
            With .Tables("crop_names_extension")

                With .Columns
                    ' Three string columns with extension as the unique one; long_name and note
                    ' default to "", so a row needs only its extension to be complete.
                    .Add("extension", GetType(String))
                    .Add("long_name", GetType(String))
                    .Add("note", GetType(String))
                End With

                With .Columns("extension")
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("long_name")
                    .DefaultValue = ""
                End With

                With .Columns("note")
                    .DefaultValue = ""
                End With
            End With

            ' wizard_crop_list  datatable
            With .Tables("wizard_crop_list")

                With .Columns
                    ' select_crop is a Boolean defaulting to False, so a crop row added with only
                    ' crop_name and crop_acres starts unselected.
                    .Add("select_crop", GetType(Boolean))
                    .Add("crop_name", GetType(String))
                    .Add("crop_acres", GetType(Single))
                End With

                With .Columns("crop_name")
                    ' crop_name is the only unique column in the wizard crop list, so each crop
                    ' can be listed once.
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("select_crop")
                    .DefaultValue = False
                End With

                With .Columns("crop_acres")
                    ' New rows start with zero acres unless a value is given.
                    .DefaultValue = 0.0
                End With
            End With

            ' wizard_structure_list table
            With .Tables("wizard_structure_list")

                With .Columns
                    ' Carries the same identity and location columns as the source structures
                    ' table (wdid, name, two region strings, elevation, latitude, longitude) plus
                    ' division. Every column gets a default below, so a row added with only wdid
                    ' is complete.
                    .Add("wdid", GetType(String))
                    .Add("name", GetType(String))
                    .Add("region1", GetType(String))
                    .Add("region2", GetType(String))
                    .Add("elevation", GetType(Single))
                    .Add("latitude", GetType(Single))
                    .Add("longitude", GetType(Single))
                    .Add("division", GetType(Int16))
                End With

                ' unique wdid
                With .Columns("wdid")
                    ' Only wdid is unique; names, regions and locations may repeat across
                    ' structures.
                    .Unique = True
                    .DefaultValue = ""
                End With

                With .Columns("name")
                    .DefaultValue = ""
                End With

                With .Columns("region1")
                    .DefaultValue = ""
                End With

                With .Columns("region2")
                    .DefaultValue = ""
                End With

                With .Columns("elevation")
                    .DefaultValue = 0.0
                End With

                With .Columns("latitude")
                    .DefaultValue = 0.0
                End With

                With .Columns("longitude")
                    .DefaultValue = 0.0
                End With

                With .Columns("division")
                    ' Defaulting elevation, latitude, longitude and division to zero means an
                    ' unfilled value reads as 0 rather than DBNull. Code reading these columns
                    ' therefore cannot tell a missing value from a real zero.
                    .DefaultValue = 0
                End With
            End With

            ' wizard_structure_diversion_list table
            With .Tables("wizard_structure_diversion_list")

                With .Columns
                    ' Thirteen columns and none gets a default, unlike the wizard tables above.
                    ' Any column not set when a row is added holds DBNull, and readers must check
                    ' for DBNull before converting. select_div has no False default either, unlike
                    ' select_crop.
                    .Add("select_div", GetType(Boolean))
                    .Add("wdid", GetType(String))
                    .Add("div_index", GetType(Int16))
                    .Add("measurementNum", GetType(Int32))
                    .Add("measurementType", GetType(String))
                    .Add("identifier", GetType(String))
                    .Add("quality", GetType(String))
                    .Add("source", GetType(String))
                    .Add("type", GetType(String))
                    .Add("timeStep", GetType(String))
                    .Add("measurementCount", GetType(Int32))
                    .Add("startYear", GetType(Int32))
                    .Add("endYear", GetType(Int32))
                End With

                ' create the primary key to be composite
                Dim PrimaryKeyColumns(2) As DataColumn
                ' The key is the pair wdid plus div_index, so one structure may have many
                ' diversion rows as long as each has its own div_index. For example, (wdid A,
                ' index 1) and (A, 2) both fit, but a second (A, 1) throws a ConstraintException.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("div_index")
                ' Assigning PrimaryKey also makes the key columns refuse DBNull, so wdid and
                ' div_index must both be set before a row is added.
                .PrimaryKey = PrimaryKeyColumns
            End With

            ' option datatable
            With .Tables("wizard_options_selected")


                With .Columns
                    ' Holds one row per option: a name, a value_type string, four typed value
                    ' columns and a note. With no defaults, any value column a row leaves unset
                    ' stays DBNull.
                    .Add("name", GetType(String))
                    .Add("value_type", GetType(String))
                    .Add("value_boolean", GetType(Boolean))
                    .Add("value_int16", GetType(Int16))
                    .Add("value_single", GetType(Single))
                    .Add("value_string", GetType(String))
                    .Add("note", GetType(String))
                End With

                With .Columns("name")
                    ' Unique name is the only constraint on the options table, so an option name
                    ' cannot be stored twice.
                    .Unique = True
                End With
            End With
        End With

        ' Everything from here shapes StateCUSourceDataSet, whose finished schema is cloned into
        ' StateCUTargetDataSet at the end. A table or constraint added in this block therefore
        ' appears in both datasets, while one added after the clone would exist only in the
        ' source.
        With StateCUSourceDataSet
            'make the tables
            .Tables.Add("table_list")

            ' list of records copied to the clipboard for pasting into other applications
            .Tables.Add("copied_records")

            ' One table per record kind. Each is given below the same record_index and record_text
            ' layout as copied_records, and the three- or two-letter prefix in each name is the
            ' string the configuration blocks use to fetch it again.
            .Tables.Add("rcu_copied_records")
            .Tables.Add("str_copied_records")
            .Tables.Add("cli_copied_records")
            .Tables.Add("cds_copied_records")
            .Tables.Add("tmp_copied_records")
            .Tables.Add("ppt_copied_records")
            .Tables.Add("fd_copied_records")
            .Tables.Add("ipy_copied_records")
            .Tables.Add("ddh_copied_records")
            .Tables.Add("pvh_copied_records")
            .Tables.Add("cch_copied_records")
            .Tables.Add("kbc_copied_records")
            .Tables.Add("tmx_copied_records")
            .Tables.Add("tmn_copied_records")
            .Tables.Add("pdy_copied_records")
            .Tables.Add("vap_copied_records")
            .Tables.Add("wnd_copied_records")
            .Tables.Add("sol_copied_records")
            .Tables.Add("ddd_copied_records")

            ' scenario_files table
            .Tables.Add("scenario_files")

            ' structures table
            .Tables.Add("structures")

            ' structure_diversions table
            .Tables.Add("structures_diversions")

            ' structure_pumping table
            .Tables.Add("structures_pumping")

            ' structure_daily_ddd table
            .Tables.Add("structures_daily_ddd")

            ' climate_stations table
            .Tables.Add("climate_stations")

            ' stations_meantemp table
            .Tables.Add("stations_meantemp")

            ' stations_precip table
            .Tables.Add("stations_precip")

            ' stations_frostdate table
            .Tables.Add("stations_frostdate")

            ' stations_daily_tmx table
            .Tables.Add("stations_daily_tmx")

            ' stations_daily_tmn table
            .Tables.Add("stations_daily_tmn")

            ' stations_daily_pdy table
            .Tables.Add("stations_daily_pdy")

            ' stations_daily_vap table
            .Tables.Add("stations_daily_vap")

            ' stations_daily_wnd table
            .Tables.Add("stations_daily_wnd")

            ' stations_daily_sol table
            .Tables.Add("stations_daily_sol")

            ' structures_to_climate_stations table
            .Tables.Add("structures_to_climate_stations")

            ' structures_to_crops table
            .Tables.Add("structures_to_crops")

            ' structures_efficiency table
            .Tables.Add("structures_efficiency")

            ' structures_irrigation_method table
            .Tables.Add("structures_irrigation_method")

            ' structures_max_pumping table
            .Tables.Add("structures_max_pumping")

            ' structures_gwmode table
            .Tables.Add("structures_gwmode")

            ' crop_characteristics table
            .Tables.Add("crop_characteristics")

            ' blaney_criddle_crop_coefficient_list table
            .Tables.Add("blaney_criddle_crop_coefficient_list")

            ' blaney_criddle_crop_coefficients table
            .Tables.Add("blaney_criddle_crop_coefficients")

            ' table_list table
            With .Tables("table_list")

                With .Columns
                    ' table_list has a name column and a free-text note, with uniqueness on name
                    ' as its only constraint.
                    .Add("name", GetType(String))
                    .Add("note", GetType(String))
                End With

                With .Columns
                    .Item("name").Unique = True
                End With
            End With

            ' copied_records table
            With .Tables("copied_records")

                With .Columns
                    ' record_index is Int16, so indexes must stay within -32768 to 32767; a larger
                    ' number cannot be stored in this column.
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    ' A unique record_index allows one line of text per position in the copied
                    ' list. record_text carries no constraint, so the same text may appear at
                    ' several indexes.
                    .Item("record_index").Unique = True
                End With
            End With

            ' rcu_copied_records table
            With .Tables("rcu_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' str_copied_records table
            With .Tables("str_copied_records")

                ' Same two columns and the same unique index as copied_records. The per-kind
                ' tables differ only by name, so each kind can number its rows from the same
                ' starting index without colliding with another kind.
                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' cli_copied_records table
            With .Tables("cli_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' cds_copied_records table
            With .Tables("cds_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' tmp_copied_records table
            With .Tables("tmp_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' ppt_copied_records table
            With .Tables("ppt_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' fd_copied_records table
            With .Tables("fd_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' ipy_copied_records table
            With .Tables("ipy_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' ddh_copied_records table
            With .Tables("ddh_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' pvh_copied_records table
            With .Tables("pvh_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' cch_copied_records table
            With .Tables("cch_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' kbc_copied_records table
            With .Tables("kbc_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' tmx_copied_records table
            With .Tables("tmx_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' tmn_copied_records table
            With .Tables("tmn_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' pdy_copied_records table
            With .Tables("pdy_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' vap_copied_records table
            With .Tables("vap_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' wnd_copied_records table
            With .Tables("wnd_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' sol_copied_records table
            With .Tables("sol_copied_records")

                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' ddd_copied_records table
            With .Tables("ddd_copied_records")

                ' ddd is the last of the per-kind tables. All 19 prefixed tables added above, from
                ' rcu through ddd, receive this same two-column layout.
                With .Columns
                    .Add("record_index", GetType(Int16))
                    .Add("record_text", GetType(String))
                End With

                With .Columns
                    .Item("record_index").Unique = True
                End With
            End With

            ' scenario files
            With .Tables("scenario_files")

                ' add columns
                With .Columns
                    ' Maps a token to a file name, one row per token.
                    .Add("token", GetType(String))
                    .Add("file_name", GetType(String))
                End With

                With .Columns
                    ' Unique does not by itself forbid DBNull, so only file_name is made
                    ' mandatory; token may still be left empty.
                    .Item("token").Unique = True
                    .Item("file_name").AllowDBNull = False
                End With
            End With

            ' structures table
            With .Tables("structures")

                ' add columns
                With .Columns
                    ' structure_index and climate_station_count carry no constraint. Among these
                    ' columns, wdid is the only one set unique, so it is what distinguishes one
                    ' structure from another.
                    .Add("structure_index", GetType(Int16))
                    .Add("wdid", GetType(String))
                    .Add("name", GetType(String))

                    ' city, county etc
                    .Add("region1", GetType(String))
                    .Add("region2", GetType(String))

                    ' usgs locational data
                    .Add("elevation", GetType(Single))
                    .Add("latitude", GetType(Single))
                    .Add("longitude", GetType(Single))

                    ' associated data
                    .Add("climate_station_count", GetType(Int16))

                    ' avail water content
                    .Add("avail_water_content", GetType(Single))
                End With

                ' set column constraints
                With .Columns
                    ' Two structures with the same wdid cannot coexist; adding the second throws a
                    ' ConstraintException.
                    .Item("wdid").Unique = True
                End With
            End With

            ' structures_diversions table
            With .Tables("structures_diversions")

                ' add columns
                With .Columns
                    ' Monthly series holding one diversion value per structure, year and month,
                    ' stored as Single.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("diversion", GetType(Single))
                End With

                ' wdid index
                ' NOTE: wdid must still be not unique
                ' because the table is 12-month blocks
                Dim PrimaryKeyColumns(3) As DataColumn
                ' Keying on all three columns lets one wdid repeat once per month. For example,
                ' wdid A can hold (A, 2000, 1) through (A, 2000, 12), but adding (A, 2000, 1)
                ' twice throws a ConstraintException.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                .PrimaryKey = PrimaryKeyColumns

                With .Columns
                    ' A row without a diversion value is rejected with a NoNullAllowedException,
                    ' so a month with no data cannot be stored as an empty row.
                    .Item("diversion").AllowDBNull = False
                End With
            End With

            ' structures_pumping table
            With .Tables("structures_pumping")

                ' add columns
                With .Columns
                    ' Same monthly layout and key as structures_diversions, with pumping in place
                    ' of diversion.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("pumping", GetType(Single))
                End With

                ' wdid index
                ' NOTE: wdid must still be not unique
                ' because the table is 12-month blocks
                Dim PrimaryKeyColumns(3) As DataColumn
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                ' Composite key of wdid, year and month, as for diversions, allows one pumping
                ' value per structure per month.
                .PrimaryKey = PrimaryKeyColumns

                With .Columns
                    ' Pumping is mandatory in the same way diversion is above.
                    .Item("pumping").AllowDBNull = False
                End With
            End With

            ' structures_daily_ddd table
            With .Tables("structures_daily_ddd")

                ' add columns
                With .Columns
                    ' Daily form of the diversion series, with day added as a fourth key column.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("diversion", GetType(Single))
                End With

                ' wdid must still be not unique
                Dim PrimaryKeyColumns(4) As DataColumn
                ' The key (wdid, year, month, day) allows one value per structure per calendar
                ' day. Month and day are plain Int16 values, and no range check is made on them
                ' here.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                With .Columns
                    ' Every daily diversion row must carry its value.
                    .Item("diversion").AllowDBNull = False
                End With
            End With

            ' climate_stations table
            With .Tables("climate_stations")

                ' add columns
                With .Columns
                    ' Stations are distinguished by the unique id column; station_index carries no
                    ' constraint.
                    .Add("station_index", GetType(Int16))
                    .Add("id", GetType(String))
                    .Add("name", GetType(String))

                    ' city, county etc
                    .Add("region1", GetType(String))
                    .Add("region2", GetType(String))

                    ' usgs locational data
                    .Add("elevation", GetType(Single))
                    .Add("latitude", GetType(Single))
                    .Add("longitude", GetType(Single))

                    ' Four Int16 year bounds for the temperature and precipitation records.
                    ' Nothing here checks that a start year comes before its end year, and all
                    ' four may be DBNull.
                    .Add("tempstartyear", GetType(Int16))
                    .Add("tempendyear", GetType(Int16))
                    .Add("precipstartyear", GetType(Int16))
                    .Add("precipendyear", GetType(Int16))
                End With

                ' set column constraints
                With .Columns
                    ' Adding a second station with an existing id throws a ConstraintException.
                    .Item("id").Unique = True
                End With
            End With

            ' stations_meantemp table
            With .Tables("stations_meantemp")

                ' add columns
                With .Columns
                    ' Monthly mean temperature per station, keyed by id, year and month in the
                    ' same way the structure series are keyed by wdid.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("meantemp", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(3) As DataColumn
                ' The three-part key allows one mean temperature per station per month.
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' meantemp is mandatory, so a month without a value cannot be stored as a row.
                    .Item("meantemp").AllowDBNull = False
                End With
            End With

            ' stations_precip table
            With .Tables("stations_precip")

                ' add columns
                With .Columns
                    ' Monthly precipitation uses exactly the same layout and key as
                    ' stations_meantemp, with precip as its value column.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("precip", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(3) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' precip must be present in every monthly row.
                    .Item("precip").AllowDBNull = False
                End With
            End With

            ' stations_frostdate table
            With .Tables("stations_frostdate")

                ' add columns
                With .Columns
                    ' One row per station and year, holding eight month and day pairs as Int16
                    ' values, with no calendar check on them here.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("l28m", GetType(Int16))
                    .Add("l28d", GetType(Int16))
                    .Add("l32m", GetType(Int16))
                    .Add("l32d", GetType(Int16))
                    .Add("f32m", GetType(Int16))
                    .Add("f32d", GetType(Int16))
                    .Add("f28m", GetType(Int16))
                    .Add("f28d", GetType(Int16))
                End With

                ' id index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' The key (id, year) allows one frost-date row per station per year.
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' All eight month and day columns refuse DBNull, so a frost-date row can only
                    ' be added once every pair is filled.
                    .Item("l28m").AllowDBNull = False
                    .Item("l28d").AllowDBNull = False
                    .Item("l32m").AllowDBNull = False
                    .Item("l32d").AllowDBNull = False
                    .Item("f32m").AllowDBNull = False
                    .Item("f32d").AllowDBNull = False
                    .Item("f28m").AllowDBNull = False
                    .Item("f28d").AllowDBNull = False
                End With
            End With

            ' stations_daily_tmx table
            With .Tables("stations_daily_tmx")

                ' add columns
                With .Columns
                    ' The daily station tables share one layout of id, year, month, day and one
                    ' Single value. The value column is named temp here and in tmn, precip in pdy,
                    ' wind_spd in wnd, vap_press in vap and solar_rad in sol.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("temp", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                ' The key (id, year, month, day) allows one reading per station per day; a
                ' repeated date for the same station throws a ConstraintException.
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' Daily maximum readings must carry a temp value.
                    .Item("temp").AllowDBNull = False
                End With
            End With

            ' stations_daily_tmn table
            With .Tables("stations_daily_tmn")

                ' add columns
                With .Columns
                    ' Same layout as stations_daily_tmx, kept in a separate table, so one date can
                    ' hold both a tmx and a tmn row without clashing.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("temp", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' The minimum-temperature value is mandatory, as for tmx.
                    .Item("temp").AllowDBNull = False
                End With
            End With

            ' stations_daily_pdy table
            With .Tables("stations_daily_pdy")
                ' add columns
                With .Columns
                    ' The daily precipitation value column shares the name precip with the monthly
                    ' table but lives in its own table, keyed down to the day.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("precip", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' Every daily precipitation row needs its value.
                    .Item("precip").AllowDBNull = False
                End With
            End With

            ' stations_daily_wnd table
            With .Tables("stations_daily_wnd")
                ' add columns
                With .Columns
                    ' Daily wind speed per station, keyed like the other daily tables.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("wind_spd", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' wind_spd is mandatory.
                    .Item("wind_spd").AllowDBNull = False
                End With
            End With

            ' stations_daily_vap table
            With .Tables("stations_daily_vap")
                ' add columns
                With .Columns
                    ' Daily vapour pressure per station, same key layout.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("vap_press", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' vap_press is mandatory.
                    .Item("vap_press").AllowDBNull = False
                End With
            End With

            ' stations_daily_sol table
            With .Tables("stations_daily_sol")
                ' add columns
                With .Columns
                    ' Daily solar radiation per station, same key layout.
                    .Add("id", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("month", GetType(Int16))
                    .Add("day", GetType(Int16))
                    .Add("solar_rad", GetType(Single))
                End With

                ' id index
                Dim PrimaryKeyColumns(4) As DataColumn
                PrimaryKeyColumns(0) = .Columns("id")
                PrimaryKeyColumns(1) = .Columns("year")
                PrimaryKeyColumns(2) = .Columns("month")
                PrimaryKeyColumns(3) = .Columns("day")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' solar_rad is mandatory.
                    .Item("solar_rad").AllowDBNull = False
                End With
            End With

            ' structures_to_climate_stations table
            With .Tables("structures_to_climate_stations")
                ' add columns
                With .Columns
                    ' Links a structure to a climate station with two weights and two adjustments.
                    ' The key is the pair (wdid, id), so a structure may link to several stations,
                    ' but each structure-station pairing appears once.
                    .Add("wdid", GetType(String))
                    .Add("id", GetType(String))
                    .Add("temp_weight", GetType(Single))
                    .Add("precip_weight", GetType(Single))
                    .Add("temp_adj", GetType(Single))
                    .Add("precip_adj", GetType(Single))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' Key order is wdid then id, so a lookup through Rows.Find must pass the structure
                ' first and the station second.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("id")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' All four factors are mandatory; a link row cannot be added with any of them
                    ' left empty.
                    .Item("temp_weight").AllowDBNull = False
                    .Item("precip_weight").AllowDBNull = False
                    .Item("temp_adj").AllowDBNull = False
                    .Item("precip_adj").AllowDBNull = False
                End With
            End With

            ' structures_to_crops table
            With .Tables("structures_to_crops")
                ' add columns
                With .Columns
                    ' Acreage per year, structure and crop.
                    .Add("year", GetType(Int16))
                    .Add("wdid", GetType(String))
                    .Add("crop_name", GetType(String))
                    .Add("acreage", GetType(Single))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(3) As DataColumn
                ' Key columns are in the order year, wdid, crop_name, unlike the other structure
                ' tables, which start with wdid. A lookup through Rows.Find must pass its values
                ' in this same order.
                PrimaryKeyColumns(0) = .Columns("year")
                PrimaryKeyColumns(1) = .Columns("wdid")
                PrimaryKeyColumns(2) = .Columns("crop_name")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' Acreage must be given for every year, structure and crop combination stored.
                    .Item("acreage").AllowDBNull = False
                End With
            End With

            ' structures_efficiency table
            With .Tables("structures_efficiency")
                ' add columns
                With .Columns
                    ' One row per structure per year with three Single efficiencies.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("canal_efficiency", GetType(Single))
                    .Add("flood_efficiency", GetType(Single))
                    .Add("sprinkler_efficiency", GetType(Single))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' The key (wdid, year) allows one set of efficiencies per structure per year.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' All three efficiencies are mandatory, so a row cannot carry only some of
                    ' them.
                    .Item("canal_efficiency").AllowDBNull = False
                    .Item("flood_efficiency").AllowDBNull = False
                    .Item("sprinkler_efficiency").AllowDBNull = False
                End With
            End With

            ' structures_irrigation_method table
            With .Tables("structures_irrigation_method")
                ' add columns
                With .Columns
                    ' Four irrigated acreage figures per structure and year, split by flood or
                    ' sprinkler and by the sw or sw_gw prefix in their names.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("sw_flood_acreage", GetType(Single))
                    .Add("sw_sprinkler_acreage", GetType(Single))
                    .Add("sw_gw_flood_acreage", GetType(Single))
                    .Add("sw_gw_sprinkler_acreage", GetType(Single))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' Keyed by wdid and year like structures_efficiency.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' All four acreage columns refuse DBNull, so a year with no sprinkler area
                    ' needs an explicit value rather than an empty cell.
                    .Item("sw_flood_acreage").AllowDBNull = False
                    .Item("sw_sprinkler_acreage").AllowDBNull = False
                    .Item("sw_gw_flood_acreage").AllowDBNull = False
                    .Item("sw_gw_sprinkler_acreage").AllowDBNull = False
                End With
            End With

            ' structures_max_pumping table
            With .Tables("structures_max_pumping")
                ' add columns
                With .Columns
                    ' One maximum monthly pumping figure per structure and year.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("max_monthly_pumping_af", GetType(Single))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' The key (wdid, year) allows one maximum per structure per year.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' The maximum is mandatory.
                    .Item("max_monthly_pumping_af").AllowDBNull = False
                End With
            End With

            ' structures_gwmode table
            With .Tables("structures_gwmode")
                ' add columns
                With .Columns
                    ' gwmode is an Int16 per structure and year.
                    .Add("wdid", GetType(String))
                    .Add("year", GetType(Int16))
                    .Add("gwmode", GetType(Int16))
                End With

                ' wdid index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' Keyed by wdid and year, allowing one gwmode per structure per year.
                PrimaryKeyColumns(0) = .Columns("wdid")
                PrimaryKeyColumns(1) = .Columns("year")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' Every gwmode row must carry its value.
                    .Item("gwmode").AllowDBNull = False
                End With
            End With

            ' crop_characteristics table
            ' NOTE: names must match a table in StateMod_Code.ModuleDemandsCropCharacteristics
            With .Tables("crop_characteristics")

                ' add columns
                With .Columns
                    ' Nineteen columns per crop, named in mixed case unlike the other tables in
                    ' this routine, covering planting, harvest, growth and frost-date settings.
                    .Add("crop_index", GetType(Int16))
                    .Add("crop_name", GetType(String))
                    .Add("PlantingMonth", GetType(Int16))
                    .Add("PlantingDay", GetType(Int16))
                    .Add("HarvestMonth", GetType(Int16))
                    .Add("HarvestDay", GetType(Int16))
                    .Add("DaysToFullCover", GetType(Int16))
                    .Add("SeasonLength", GetType(Int16))
                    .Add("EarlyMoistureTempF", GetType(Single))
                    .Add("LateMoistureTempF", GetType(Single))
                    .Add("MADLevel", GetType(Single))
                    .Add("RootZoneInit", GetType(Single))
                    .Add("RootZoneMax", GetType(Single))
                    .Add("AWHCapacity", GetType(Single))
                    .Add("MaxApplDepth", GetType(Single))
                    .Add("SpringFrostDateFlag", GetType(Int16))
                    .Add("FallFrostDateFlag", GetType(Int16))
                    .Add("AlfalfaCut2Days", GetType(Int16))
                    .Add("AlfalfaCut3Days", GetType(Int16))
                End With

                ' set column constraints
                With .Columns
                    ' crop_name and crop_index are each unique on their own, so neither a name nor
                    ' an index can be shared by two crops. The table has no primary key.
                    .Item("crop_name").Unique = True
                    .Item("crop_index").Unique = True
                    ' The fifteen columns from PlantingMonth through FallFrostDateFlag refuse
                    ' DBNull, so a crop row is only accepted with every one of them filled.
                    .Item("PlantingMonth").AllowDBNull = False
                    .Item("PlantingDay").AllowDBNull = False
                    .Item("HarvestMonth").AllowDBNull = False
                    .Item("HarvestDay").AllowDBNull = False
                    .Item("DaysToFullCover").AllowDBNull = False
                    .Item("SeasonLength").AllowDBNull = False
                    .Item("EarlyMoistureTempF").AllowDBNull = False
                    .Item("LateMoistureTempF").AllowDBNull = False
                    .Item("MADLevel").AllowDBNull = False
                    .Item("RootZoneInit").AllowDBNull = False
                    .Item("RootZoneMax").AllowDBNull = False
                    .Item("AWHCapacity").AllowDBNull = False
                    .Item("MaxApplDepth").AllowDBNull = False
                    .Item("SpringFrostDateFlag").AllowDBNull = False
                    .Item("FallFrostDateFlag").AllowDBNull = False
                    ' The two alfalfa cut-day columns are explicitly left accepting DBNull, so
                    ' crops with no values for them can still be added.
                    .Item("AlfalfaCut2Days").AllowDBNull = True
                    .Item("AlfalfaCut3Days").AllowDBNull = True
                End With
            End With

            ' blaney_criddle_crop_coefficient_list table
            With .Tables("blaney_criddle_crop_coefficient_list")
                With .Columns
                    ' Lists each Blaney-Criddle crop with its coefficient type and CU method flag.
                    .Add("crop_index", GetType(Int16))
                    .Add("crop_name", GetType(String))
                    .Add("coefficient_type", GetType(String))
                    .Add("cu_method_flag", GetType(Int16))
                End With

                With .Columns
                    ' As in crop_characteristics, index and name are each unique on their own.
                    .Item("crop_index").Unique = True
                    .Item("crop_name").Unique = True
                    ' Every listed crop must state its coefficient type and method flag.
                    .Item("coefficient_type").AllowDBNull = False
                    .Item("cu_method_flag").AllowDBNull = False
                End With
            End With

            ' blaney_criddle_crop_coefficients table
            With .Tables("blaney_criddle_crop_coefficients")

                ' add columns
                With .Columns
                    ' Growth-curve points per crop, with an Int16 x position and a Single y value.
                    .Add("crop_index", GetType(Int16))
                    .Add("growth_curve_x", GetType(Int16))
                    .Add("growth_curve_y", GetType(Single))
                End With

                ' index
                Dim PrimaryKeyColumns(2) As DataColumn
                ' The key (crop_index, growth_curve_x) allows one y value per x for each crop. For
                ' example, crop 3 may hold x = 0, 10 and 20, but a second row for (3, 10) throws a
                ' ConstraintException.
                PrimaryKeyColumns(0) = .Columns("crop_index")
                PrimaryKeyColumns(1) = .Columns("growth_curve_x")
                .PrimaryKey = PrimaryKeyColumns

                ' set column constraints
                With .Columns
                    ' Each curve point must carry its y value.
                    .Item("growth_curve_y").AllowDBNull = False
                End With
            End With
        End With

        ' copy to target dataset
        PublicFunctions.StateCUTargetDataSet = PublicFunctions.StateCUSourceDataSet.Clone

        ' Reached only after the source schema has been cloned into StateCUTargetDataSet. That
        ' copy carries the tables, columns and constraints but no rows, so the target starts empty
        ' with the same shape as the source.
        Return True

    End Function

End Module
