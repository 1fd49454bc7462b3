' Writes two plain-text input files from in-memory DataSets. The IPY routine writes a header, then
' one fixed-width line per year and structure. That line joins the efficiency, irrigation-method
' acreage, max pumping and gwmode tables, all matched on wdid and year, and adds acreage
' subtotals. The CCU routine writes a control file from name/value rows in
' wizard_options_selected, with a fixed block of flag lines that depends on the scenario type.
' Both routines open a StreamWriter before their Try and close it in Finally, so the file is
' released even when a lookup throws.
Option Strict Off
Option Explicit On

Imports System.IO


Partial Module PublicFunctions

   
    ''' <summary>
    ''' Neither ByRef argument is reassigned here. myCommentRecord is written exactly as given as
    ''' the first line, ahead of the '# ' note lines. file_backup runs before the StreamWriter is
    ''' created, because StreamWriter(path) overwrites any existing file at that path.
    ''' </summary>
    Public Sub CreateIPYFileFromTargetDataset(ByRef myFileName As String, ByRef myCommentRecord As String)
        'Purpose is to create IPY file needed for running StateMod
        'Data will come from four data tables and comments from the table_list table

        'First take a backup of any existing file
        file_backup(myFileName)
        ' Holds the largest of the four acreage columns over every row of every year; it is used
        ' only to choose the number format shared by all acreage columns.
        Dim MyMaxAcres As Single
        Dim mystructuresefficiencydatarows() As DataRow
        Dim mystructuresirrigationmethoddatarows() As DataRow
        Dim mystructuresmaxpumpingdatarows() As DataRow
        Dim mystructuresGWModedatarows() As DataRow
        Dim mystructuresefficiencydatatable As DataTable
        Dim mystructuresirrigationmethoddatatable As DataTable
        Dim mystructuresmaxpumpingdatatable As DataTable
        Dim mystructuresGWModedatatable As DataTable
        Dim MyStructureEfficiencySelectCriteria As String
        Dim MyWDID As String
        Dim MyAD1 As Single
        Dim myad2 As Single
        Dim mytotalirrigatedacres As Single
        Dim mysw_gw_sprinkler_acreage As Single
        Dim mysw_gw_flood_acreage As Single
        Dim mysw_sprinkler_acreage As Single
        Dim mysw_flood_acreage As Single
        Dim mycanaleff As Single
        Dim myfloodeff As Single
        Dim mysprinklereff As Single
        Dim mymaxmonthlypumping As Single
        Dim myGWMode As Integer
        Dim myReturnYear As Integer
        Dim myline As String

        Dim numberlines As Integer
        Dim i As Integer
        Dim MyLine2 As String
        Dim myfmt As String

        Dim myStreamWriter As StreamWriter
        ' The writer is created outside the Try, so if the constructor fails there is nothing for
        ' the Finally to close.
        myStreamWriter = New StreamWriter(myFileName)
        Try
        myStreamWriter.WriteLine(myCommentRecord)

        ' Each filter on table_list returns that table's saved note rows in table order. Each note
        ' is written with a '# ' prefix so it reads as a comment line. If no rows match, the group
        ' writes nothing.
        mystructuresefficiencydatarows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_efficiency'")
        'Print the comment records from the original IPY file which were saved to discussion table
        i = 1
        numberlines = mystructuresefficiencydatarows.Length
        ' i runs from 1 to the row count, so the array is read at i - 1; a count of zero skips the
        ' loop.
        Do While i <= numberlines
            myStreamWriter.WriteLine("# " & mystructuresefficiencydatarows(i - 1).Item("note").ToString)
            i = i + 1
        Loop

        ' The order of these four blocks fixes the order of the note groups in the file:
        ' efficiency, irrigation method, max pumping, then gwmode.
        mystructuresirrigationmethoddatarows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_irrigation_method'")
        'Print the comment records from the original IPY file which were saved to discussion table
        i = 1
        numberlines = mystructuresirrigationmethoddatarows.Length
        Do While i <= numberlines
            myStreamWriter.WriteLine("# " & mystructuresirrigationmethoddatarows(i - 1).Item("note").ToString)
            i = i + 1
        Loop

        mystructuresmaxpumpingdatarows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_max_pumping'")
        'Print the comment records from the original IPY file which were saved to discussion table
        i = 1
        numberlines = mystructuresmaxpumpingdatarows.Length
        Do While i <= numberlines
            myStreamWriter.WriteLine("# " & mystructuresmaxpumpingdatarows(i - 1).Item("note").ToString)
            i = i + 1
        Loop

        mystructuresGWModedatarows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_gwmode'")
        'Print the comment records from the original IPY file which were saved to discussion table
        i = 1
        numberlines = mystructuresGWModedatarows.Length
        Do While i <= numberlines
            myStreamWriter.WriteLine("# " & mystructuresGWModedatarows(i - 1).Item("note").ToString)
            i = i + 1
        Loop

        ' After the separator, every row of ipy_copied_records is written raw from record_text,
        ' with no prefix, before any generated data lines.
        myStreamWriter.WriteLine("# ------------------------------------------------ ")
        For Each dr As DataRow In StateCUTargetDataSet.Tables("ipy_copied_records").Rows
            myStreamWriter.WriteLine(dr.Item("record_text"))
        Next dr


        mystructuresefficiencydatatable = StateCUTargetDataSet.Tables("structures_efficiency")
        mystructuresirrigationmethoddatatable = StateCUTargetDataSet.Tables("structures_irrigation_method")
        mystructuresmaxpumpingdatatable = StateCUTargetDataSet.Tables("structures_max_pumping")
        mystructuresGWModedatatable = StateCUTargetDataSet.Tables("structures_gwmode")
        'Write the output to the file, one record at a time for each year and should be in WDID order for each year
        'Sorting should be straight forward because year is already ascending order, just want to define get a 
        'data row array that is sorted that way.
        'First find max number number of acres irrigated for all structures to allow for setting the column widths.
        MyMaxAcres = 0.0#
        ' Select with an empty filter and a DESC sort puts the largest value of that column at
        ' index 0. The four columns are checked in turn, keeping the running maximum. At least one
        ' irrigation-method row is required, since index 0 is read without a check.
        mystructuresirrigationmethoddatarows = mystructuresirrigationmethoddatatable.Select("", "sw_flood_acreage DESC")
        If mystructuresirrigationmethoddatarows(0).Item("sw_flood_acreage") > MyMaxAcres Then _
            MyMaxAcres = CType(mystructuresirrigationmethoddatarows(0).Item("sw_flood_acreage"), Single)
        mystructuresirrigationmethoddatarows = mystructuresirrigationmethoddatatable.Select("", "sw_sprinkler_acreage DESC")
        If mystructuresirrigationmethoddatarows(0).Item("sw_sprinkler_acreage") > MyMaxAcres Then _
            MyMaxAcres = CType(mystructuresirrigationmethoddatarows(0).Item("sw_sprinkler_acreage"), Single)
        mystructuresirrigationmethoddatarows = mystructuresirrigationmethoddatatable.Select("", "sw_gw_flood_acreage DESC")
        If mystructuresirrigationmethoddatarows(0).Item("sw_gw_flood_acreage") > MyMaxAcres Then _
            MyMaxAcres = CType(mystructuresirrigationmethoddatarows(0).Item("sw_gw_flood_acreage"), Single)
        mystructuresirrigationmethoddatarows = mystructuresirrigationmethoddatatable.Select("", "sw_gw_sprinkler_acreage DESC")
        If mystructuresirrigationmethoddatarows(0).Item("sw_gw_sprinkler_acreage") > MyMaxAcres Then _
            MyMaxAcres = CType(mystructuresirrigationmethoddatarows(0).Item("sw_gw_sprinkler_acreage"), Single)
        'MyMAxAcres now holds the maximum value and will be used to determine levels of significance for the acreage values
        myfmt = "0.##"
        ' The result of digits_on_left on the maximum picks one format for all acreage columns so
        ' they fit their 8-character fields. For example, case 3 formats 123.4567 as "123.457",
        ' and case 4 formats 1234.5 as "1234.50". Any other result uses scientific notation, so
        ' 12345678 becomes "1.2E+07". The initial "0.##" is always replaced, because Case Else
        ' covers every remaining value.
        Select Case digits_on_left(MyMaxAcres)
            Case 0
                myfmt = "##0.000"
            Case 1
                myfmt = "##0.000"
            Case 2
                myfmt = "##0.000"
            Case 3
                myfmt = "##0.000"
            Case 4
                myfmt = "###0.00"
            Case 5
                myfmt = "####0.0"
            Case 6
                myfmt = "#####0."
            Case Else
                myfmt = "0.0E+00"

        End Select

        ' The year range is inclusive. For each year, efficiency rows are filtered to that year
        ' and sorted by wdid, so the output is grouped by year and then by wdid in text order. A
        ' year with no efficiency rows produces no lines.
        For myReturnYear = Dimensions.ipyminyr To Dimensions.ipymaxyr
            myline = "year = " & myReturnYear.ToString
            MyLine2 = "wdid"
            For Each dr As DataRow In mystructuresefficiencydatatable.Select(myline, MyLine2)
                ' One criteria string, the quoted wdid plus the year, is reused for the other
                ' three tables. Each of those tables must have a matching row, because only index
                ' 0 is read; any extra matches are ignored.
                MyStructureEfficiencySelectCriteria = "wdid = " & "'" & dr.Item("wdid") & "' and year = " & myReturnYear.ToString

                mystructuresirrigationmethoddatarows = mystructuresirrigationmethoddatatable.Select(MyStructureEfficiencySelectCriteria)
                mystructuresmaxpumpingdatarows = mystructuresmaxpumpingdatatable.Select(MyStructureEfficiencySelectCriteria)
                mystructuresGWModedatarows = mystructuresGWModedatatable.Select(MyStructureEfficiencySelectCriteria)
                'Obtain values into variables from the cursors
                MyWDID = dr.Item("wdid")
                ' With Option Strict Off, each Object item is narrowed implicitly to Single or
                ' Integer on assignment; a DBNull value cannot convert and raises an exception.
                mycanaleff = dr.Item("canal_efficiency")
                myfloodeff = dr.Item("flood_efficiency")
                mysprinklereff = dr.Item("sprinkler_efficiency")
                mysw_flood_acreage = mystructuresirrigationmethoddatarows(0).Item("sw_flood_acreage")
                mysw_sprinkler_acreage = mystructuresirrigationmethoddatarows(0).Item("sw_sprinkler_acreage")
                mysw_gw_flood_acreage = mystructuresirrigationmethoddatarows(0).Item("sw_gw_flood_acreage")
                mysw_gw_sprinkler_acreage = mystructuresirrigationmethoddatarows(0).Item("sw_gw_sprinkler_acreage")
                mymaxmonthlypumping = mystructuresmaxpumpingdatarows(0).Item("max_monthly_pumping_af")
                ' gwmode is read into an Integer, so it is later written with the integer format
                ' "##0" in a 3-character field.
                myGWMode = mystructuresGWModedatarows(0).Item("gwmode")

                'First get the sub-totals
                MyAD1 = mysw_flood_acreage + mysw_sprinkler_acreage
                ' Sums the two sw columns into MyAD1 and the two sw_gw columns into myad2, then
                ' adds both to get the total. For example, 100 + 20 gives MyAD1 = 120, 30 + 0
                ' gives myad2 = 30, and the total is 150. In the output line, each field is
                ' right-aligned with Space(width - text length). The year takes 4 columns and is
                ' followed by one space. The wdid is cut to 12 characters and padded on the right.
                ' The three efficiencies use "0.00" in 6 columns, so 0.85 becomes two spaces plus
                ' "0.85". The four acreages use myfmt in 8 columns, max pumping is rounded to a
                ' whole number in 12, and gwmode takes 3. Total, MyAD1 and myad2 follow in 8
                ' columns each. Text wider than its field gives Space a negative count, which
                ' raises an exception.
                myad2 = mysw_gw_flood_acreage + mysw_gw_sprinkler_acreage
                'Now get the total irrigated acres
                mytotalirrigatedacres = MyAD1 + myad2
                'Use of above setup allows me to simplify the following line for writing the output line
                myStreamWriter.WriteLine(Space(4 - myReturnYear.ToString.Length) & myReturnYear.ToString & Space(1) & _
                    Left(MyWDID, 12) & Space(12 - Left(MyWDID, 12).Length) & _
                    Space(6 - mycanaleff.ToString("0.00").Length) & mycanaleff.ToString("0.00") & _
                    Space(6 - myfloodeff.ToString("0.00").Length) & myfloodeff.ToString("0.00") & _
                    Space(6 - mysprinklereff.ToString("0.00").Length) & mysprinklereff.ToString("0.00") & _
                    Space(8 - mysw_flood_acreage.ToString(myfmt).Length) & mysw_flood_acreage.ToString(myfmt) & _
                    Space(8 - mysw_sprinkler_acreage.ToString(myfmt).Length) & mysw_sprinkler_acreage.ToString(myfmt) & _
                    Space(8 - mysw_gw_flood_acreage.ToString(myfmt).Length) & mysw_gw_flood_acreage.ToString(myfmt) & _
                    Space(8 - mysw_gw_sprinkler_acreage.ToString(myfmt).Length) & mysw_gw_sprinkler_acreage.ToString(myfmt) & _
                    Space(12 - mymaxmonthlypumping.ToString("######0.").Length) & mymaxmonthlypumping.ToString("######0.") & _
                    Space(3 - myGWMode.ToString("##0").Length) & myGWMode.ToString("##0") & _
                    Space(8 - mytotalirrigatedacres.ToString(myfmt).Length) & mytotalirrigatedacres.ToString(myfmt) & _
                    Space(8 - MyAD1.ToString(myfmt).Length) & _
                    MyAD1.ToString(myfmt) & _
                    Space(8 - myad2.ToString(myfmt).Length) & _
                    myad2.ToString(myfmt))

            Next dr
        Next

        Finally
        ' Close flushes buffered text; because it sits in Finally, a partly written file is still
        ' flushed and released when an exception escapes.
        myStreamWriter.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Reads from StateCUDataSet rather than StateCUTargetDataSet. Unlike the IPY routine, it makes
    ''' no backup, so an existing file at myFileName is overwritten.
    ''' </summary>
    Public Sub CreateCCUFileFromTargetDataset(ByVal myFileName As String)
        'Purpose is to create CCU file needed for running StateCU from the user's selections on the dialog boxes.
        ' data for this file will come from the wizard_options_selected table
        Dim myStreamWriter As StreamWriter
        myStreamWriter = New StreamWriter(myFileName)
        Try
        'For now write a couple of comments
        myStreamWriter.WriteLine("# Created by the StateCU Wizard on: " & System.DateTime.Now & " by user: " & My.User.Name)
        myStreamWriter.WriteLine("#------------------------------------------------")

        'Create Title/Header for each run 
        Dim mywizarddescriptionrows1() As DataRow
        Dim mywizarddescriptionrows2() As DataRow
        Dim mywizarddescriptionrows3() As DataRow
        ' Each of the three description rows must exist, because index 0 is read directly. Their
        ' value_string values are written exactly as stored, as three title lines.
        mywizarddescriptionrows1 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_1'")
        mywizarddescriptionrows2 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_2'")
        mywizarddescriptionrows3 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_3'")

        myStreamWriter.WriteLine(mywizarddescriptionrows1(0).Item("value_string"))
        myStreamWriter.WriteLine(mywizarddescriptionrows2(0).Item("value_string"))
        myStreamWriter.WriteLine(mywizarddescriptionrows3(0).Item("value_string"))
        Dim mybeginyear() As DataRow
        Dim myendyear() As DataRow

        'Get years begin and end
        mybeginyear = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        myendyear = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")
        ' Each year is formatted with "###0" and padded on the right to 5 columns. Begin and end
        ' are separated by one space, and 12 more spaces precede the label. For example, 1950 and
        ' 2010 give "1950  2010" followed by 13 spaces before the label.
        myStreamWriter.WriteLine(Format(mybeginyear(0).Item("value_int16"), "###0") & Space(5 - (Len(Format(mybeginyear(0).Item("value_int16"), "###0")))) _
         & Space(1) & Format(myendyear(0).Item("value_int16"), "###0") & Space(5 - (Len(Format(myendyear(0).Item("value_int16"), "###0")))) & Space(12) _
         & "- nyr1, nyr2 - begin year, end year of simulation")
        'Get consumptive use option:
        myStreamWriter.WriteLine("1" & Space(22) & "- flag1 - consumptive use option (1=BC, 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")
        'Set up monthly precipitation method.  Default to 1=SCS monthly method
        myStreamWriter.WriteLine("1" & Space(22) & "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
        Dim myscenariotyperows() As DataRow
        'Need to get scenario type as added for SW-1 and 4 scenarios in a State CU structure file
        myscenariotyperows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' A scenario_type of 0 writes only three lines: iclim 0, isuply 0 and sout 1. Any other
        ' value writes the structure-scenario block. The comparison is late-bound because Option
        ' Strict is Off.
        If myscenariotyperows(0).Item("value_int16") = 0 Then
            myStreamWriter.WriteLine("0" & Space(22) & "- iclim = 0, climate station scenario (unit CU), 1, structure scenario")
            myStreamWriter.WriteLine("0" & Space(22) & "- isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")
            myStreamWriter.WriteLine("1" & Space(22) & "- sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")
        Else
            ' Except for the final imiss line, every value in this block is a constant, and each
            ' is padded so its label starts at column 24.
            myStreamWriter.WriteLine("1" & Space(22) & "- iclim = 0, climate station scenario (unit CU), 1, structure scenario")
            myStreamWriter.WriteLine("1" & Space(22) & "- isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")
            myStreamWriter.WriteLine("1" & Space(22) & "- sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")
            myStreamWriter.WriteLine("0" & Space(22) & "- ism - consider soil moisture (0=do not consider soil mosture, 1=consider-user initialized, 2=consider-run presimulation to initialize)")
            myStreamWriter.WriteLine("0.0  0.0  0.0" & Space(10) & "- initial soil moisture content for senior, junior, other parcels (fraction of capacity for each type)")
            myStreamWriter.WriteLine("0" & Space(22) & "- iprytsm - operate soil moisture (0=by proration, 1=by priority)")
            myStreamWriter.WriteLine("0" & Space(22) & "- ismcar - default annual carry over soil moisture coefficient (fraction)")
            myStreamWriter.WriteLine("3" & Space(22) & "- typout - output report level (0=*.sum, 1=0 + *.cir, *.wsl, 2=1 + *swb, 3=2 + *.dwb, 4=3 + *.4wb)")
            myStreamWriter.WriteLine("0" & Space(22) & "- iflood - number of subirrigated crops; if iflood>1 then read iflood lines of crop names")
            myStreamWriter.WriteLine("1" & Space(22) & "- ddscw - switch to create StateMod format output (0=no, 1=yes-in calendar year, 2=yes-in water year)")
            myStreamWriter.WriteLine("5" & Space(22) & "- idaily - operate daily precprocessor (1=daily diversions w/ daily admin, 2=daily div w/ mo admin, 3=daily div w/ single admin, 4=mo div w/ mo admin, 5=mo div w/ single admin)")
            ' An administration number of 99999.00000 followed by 12 spaces keeps this label at
            ' column 24, like the one-character flags.
            myStreamWriter.WriteLine("99999.00000" & Space(12) & "- administration number for CU by priority")
            myStreamWriter.WriteLine("0" & Space(22) & "- idrain, consider supply from drains (0=no drain file, 1=use drain supply file, 1=use drain supply file with negative values allowed - special case only)")

            'Get data fill options
            Dim mydatafillrows() As DataRow
            ' The data_fill value is written as stored, followed by 22 spaces, so its label lines
            ' up with the other flags only when the value is a single digit.
            mydatafillrows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'data_fill'")
            myStreamWriter.WriteLine(mydatafillrows(0).Item("value_int16").ToString & Space(22) & "- imiss, missing data fill options: 0=none, 1=Fill div using avg shortage, 2=Fill clim w/ hist avg & div w/ hist avg, 3=Fill clim w/ hist avg & div w/ 0, 4=Fill clim w/ hist avg & do not fill div, 5=Fill div w/ 0 & do not fill clim")
        End If


        Finally
        ' As in the IPY routine, Close in Finally releases the file even when a missing wizard row
        ' makes an index-0 read throw.
        myStreamWriter.Close()
        End Try

    End Sub
    
End Module
