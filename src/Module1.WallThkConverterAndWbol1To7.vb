' Loads two-column comma-separated converter tables and prepares seven related data pages that all
' follow one flow. Each WbolN sub writes module-wide page, unit, database and button state, calls
' the database loaders, and clamps MainSize into the allowed size range. It then either shows the
' size error message or builds the page headers and shows the form. Both loaders fill the same
' ConterterValue table and ConterterValueQty, so whichever runs last decides their contents. Every
' sub sends any exception to ErrorCatch after copying ActiveTab into ActiveSub.
Imports System.IO
Imports System.Net.Mime.MediaTypeNames
Imports Microsoft.VisualBasic.FileIO

Partial Module Module1
    '-----Coverter Setting------
    '-----General Setting------
    '-----TabbPageFunction-----

    'Units Condition 

    '-----PageTabs-----


    '-----Additional Variables-----
    '-----Type/Page description-----


    'Size
    'Rating
    'Schedule


    Public Sub LoadCoverterList()
        Try
            ' Rows are stored from index 1 and c always points one past the last filled row, so
            ' ConterterValueQty = c - 1 below equals the number of lines stored.
            c = 1
            ' The path is relative and built from DataFolder1, so DataFolder1 has to hold the
            ' intended folder before this runs. A missing file throws and goes straight to the
            ' Catch.
            Using reader As StreamReader = New StreamReader("DataBase/" & DataFolder1 & "/ConverterList.csv")

                ' Peek returns -1 only at end of stream. An empty file skips the loop, leaving c
                ' at 1 and the count at 0.
                Do While reader.Peek > -1
                    something = reader.ReadLine
                    ' Splitting ignores quotes, so a field that contains a comma is broken across
                    ' columns. Only the first two pieces are kept and any further fields are
                    ' dropped.
                    something2 = something.Split(",")
                    ' A line with no comma, a blank line included, yields one piece, so
                    ' something2(1) throws. That skips the count update below, while rows already
                    ' copied stay in the table.
                    For i = 0 To 1
                        ConterterValue(c, i + 1) = something2(i)
                    Next
                    c = c + 1
                Loop

            End Using

            ' Example: three lines read leave c at 4, giving a count of 3. Rows beyond this count
            ' from an earlier, longer load are not cleared, so readers should stop at
            ' ConterterValueQty.
            ConterterValueQty = c - 1

            ' Reads the second column of the third row. If fewer than three lines were read, this
            ' cell still holds whatever an earlier load left there.
            A = ConterterValue(3, 2)
        Catch
            ' ActiveTab is copied into ActiveSub before ErrorCatch runs, so ErrorCatch sees the
            ' tab that was active when the load failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Parses the file exactly as LoadCoverterList does, but from WallThicknessConverter.csv. It
    ''' writes into the same ConterterValue rows and ConterterValueQty, so it replaces what a
    ''' previous list load stored.
    ''' </summary>
    Public Sub LoadWallThicknessConverter()
        Try
            c = 1
            Using reader As StreamReader = New StreamReader("DataBase/" & DataFolder1 & "/WallThicknessConverter.csv")

                Do While reader.Peek > -1
                    something = reader.ReadLine
                    something2 = something.Split(",")
                    For i = 0 To 1
                        ConterterValue(c, i + 1) = something2(i)
                    Next
                    c = c + 1
                Loop

            End Using

            ' Same counting rule as above: the count is the number of lines copied, and older rows
            ' past it remain untouched.
            ConterterValueQty = c - 1

            A = ConterterValue(3, 2)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares page 1, the only schedule-based page here. Its second database name is built from
    ''' Sch rather than Rating, and its minimum size index is 5, where the other six subs use 6.
    ''' </summary>
    Public Sub Wbol1()
        Try
            '---Pages---
            SubTab = "Wbola"
            ' TabbCount gives this page's position, and TabbQty stays 13 in all seven subs. Wbol2
            ' to Wbol7 set TabbCount to 2 through 7.
            TabbCount = 1
            TabbQty = 13

            '---Settings---
            MinMainSize = 5 '2.375"
            LowerLimit = 5 '2.375"
            ' HigherLimit takes MainSize before the clamps below, so it keeps the size as it was
            ' on entry even when MainSize is corrected afterwards.
            HigherLimit = MainSize

            ' Any value other than exactly "Imperial", including an empty one, takes the metric
            ' branch. Both branches choose the same database names; only the inch sign and the
            ' weight settings differ.
            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                ' 2.20462 is the number of pounds in a kilogram, matching the "lb" sign here. The
                ' metric branch uses a factor of 1 with "kg".
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' Sch is appended whole, so a Sch of "40" gives "Wol40".
                DataBaseName2 = "Wol" & Sch
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Wol" & Sch
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            ' Both sensors select column 3, which the existing comments call Mass. Sensor1 is also
            ' the column read by the final size check.
            Sensor2 = 3 ' Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()

            ' The upper clamp comes after the loads because it compares against LineQtyDbase1, the
            ' value the loaders leave for the first database.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                ' Each clamp saves the corrected MainSize and calls Clicker. If the first database
                ' has fewer rows than MinMainSize, both clamps run: MainSize 10, LineQtyDbase1 4
                ' and MinMainSize 5 give 4 and then 5, with SaveSettings and Clicker each called
                ' twice.
                SaveSettings()
                Clicker()
            End If
            ' Checked after the upper clamp, so the minimum wins whenever the two limits conflict.
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Schedule"

            'Change Button Captions
            DesigBtns()
            ' ChkType is set after DesigBtns. The schedule page's value differs from the rating
            ' pages' "U_R_Z_M" only in its second part.
            ChkType = "U_S_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            ' Each disabled schedule button also has its ScheduleEnabled entry cleared at the same
            ' index, so the flags match the buttons this sub turns off.
            ScheduleEnabled(1) = False
            '2
            frmPipedata.Btn3_2.Enabled = False
            ScheduleEnabled(2) = False
            '3
            frmPipedata.Btn3_3.Enabled = False
            ScheduleEnabled(3) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            ScheduleEnabled(4) = False
            '5
            frmPipedata.Btn3_5.Enabled = False
            ScheduleEnabled(5) = False
            '6
            frmPipedata.Btn3_6.Enabled = False
            ScheduleEnabled(6) = False
            '7
            frmPipedata.Btn3_7.Enabled = False
            ScheduleEnabled(7) = False
            '8
            frmPipedata.Btn3_8.Enabled = True

            '9
            frmPipedata.Btn3_9.Enabled = False
            ScheduleEnabled(9) = False
            '10
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            '11
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            '12
            frmPipedata.Btn3_12.Enabled = True

            '13
            frmPipedata.Btn3_13.Enabled = False
            ScheduleEnabled(13) = False

            '14
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            '15
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            '16
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False

            ' Buttons 8, 12, 17 and 18 are enabled here. Their ScheduleEnabled entries are not
            ' written, so they keep whatever value they held before this sub ran.
            frmPipedata.Btn3_17.Enabled = True

            frmPipedata.Btn3_18.Enabled = True

            ' Reads database 1 at row MainSize, column Sensor1, after clamping. An empty cell or
            ' "N/A" runs the error message, and the headers and form are skipped.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                ' The headers are built before GotoForm, so they are already set when the form is
                ' shown.
                Wbol1_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rating-based page that also loads a third database from DataFolder3. Its second database
    ''' name is built from Rating, so Rating has to be set before this sub runs.
    ''' </summary>
    Public Sub Wbol2()
        Try
            '---Pages---
            SubTab = "Wbola"
            TabbCount = 2
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            ' LowerLimit stays 5 while MinMainSize is 6, so the clamp below raises a MainSize of 5
            ' to 6.
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' Mid keeps all but the last character of Rating, so "300#" gives "Eol300". An
                ' empty Rating gives a length of -1; Mid then throws and the Catch runs before any
                ' database is loaded.
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)
                DataBaseName3 = "90ElbowSTD"
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)
                DataBaseName3 = "90ElbowSTD"
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"
            ' DataFolder3 and DataBaseName3 are set for LoadDataBase3, which only Wbol2 and Wbol5
            ' call in this module.
            DataFolder3 = "Ftbw"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            Sensor3 = 3 'Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            ' Same clamp order as in Wbol1: the maximum from the first database is applied first,
            ' then the minimum of 6.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ' Every rating page sets the same ChkType, after DesigBtns has run.
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            ' Only rating buttons 1 and 4 are disabled, along with their RatingEnabled entries. No
            ' other Btn3 button or RatingEnabled entry is changed here, so those keep the state
            ' they had on entry.
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            ' The same data check as in Wbol1, so a size with no mass value in the pipe table
            ' never reaches Wbol2_Headers.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                Wbol2_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Follows Wbol2's steps without the third database. The second database name starts with
    ''' "Lol", and the page number is 3.
    ''' </summary>
    Public Sub Wbol3()
        Try
            '---Pages---
            SubTab = "Wbola"
            TabbCount = 3
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' Only the prefix differs from Wbol2, so an empty Rating fails here in the same
                ' way.
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()

            ' The clamp and save steps match Wbol1's, with MinMainSize 6.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            ' Row MainSize of database 1 must hold a value other than empty or "N/A" before
            ' Wbol3_Headers and GotoForm run.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                Wbol3_Headers()

                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Follows Wbol3's steps for page 4, with its own SubTab and a second database prefix of "Tol".
    ''' </summary>
    Public Sub Wbol4()
        Try
            '---Pages---
            SubTab = "Wbo4a"
            TabbCount = 4
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' For example, Rating "600#" gives "Tol600". Both unit branches build the same
                ' name.
                DataBaseName2 = "Tol" & Mid(Rating, 1, Len(Rating) - 1)
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Tol" & Mid(Rating, 1, Len(Rating) - 1)
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()

            ' As on the other pages, if LineQtyDbase1 is below 6 the minimum clamp runs last and
            ' leaves MainSize at 6.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                ' Runs only after the data check passes, followed by GotoForm.
                Wbol4_Headers()
                GotoForm()
            End If


        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Repeats Wbol2's setup for page 5, including the third database, but calls Wbol5_Headers.
    ''' </summary>
    Public Sub Wbol5()
        '---Pages---
        Try
            ' The Try opens before SubTab is set, so any exception from here on goes to the Catch.
            SubTab = "Wbo5a"
            TabbCount = 5
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)
                DataBaseName3 = "90ElbowSTD"
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)
                DataBaseName3 = "90ElbowSTD"
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"
            ' Set together with DataFolder1 and DataFolder2 before LoadDataBase3 runs below.
            DataFolder3 = "Ftbw"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            Sensor3 = 3 'Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            ' Clamps against the first database only; the rows of the second and third databases
            ' are not checked here.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                ' Reached only when row MainSize of database 1 has a value in column Sensor1.
                Wbol5_Headers()
                GotoForm()
            End If


        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Repeats Wbol3's setup, with the "Lol" prefix and no third database, for page 6 and
    ''' Wbol6_Headers.
    ''' </summary>
    Public Sub Wbol6()
        '---Pages---
        Try
            SubTab = "Wbol6a"
            TabbCount = 6
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' The name is built from Rating just as in Wbol3, so both pages pick the same
                ' second database for a given Rating.
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()

            ' The upper clamp uses LineQtyDbase1 after the loads, as on every page.
            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                ' The header builder is the only step that differs from Wbol3 once the data check
                ' passes.
                Wbol6_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares page 7 with the same steps as Wbol3; only the second database prefix, "Sol",
    ''' differs.
    ''' </summary>
    Public Sub Wbol7()
        '---Pages---
        Try
            SubTab = "Wbol7a"
            TabbCount = 7
            TabbQty = 13

            '---Settings---
            MinMainSize = 6 '2.375"
            LowerLimit = 5 '2.375"
            HigherLimit = MainSize

            If Units = "Imperial" Then ' Select the Measurement Units as Imperial 
                'Settings 
                Inchsign = Chr(34)

                'Units Spesific Variables
                WeightFactor = 2.20462
                WeightSign = "lb"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                ' For example, Rating "150#" gives "Sol150".
                DataBaseName2 = "Sol" & Mid(Rating, 1, Len(Rating) - 1)
            Else 'Measurement Units as Metric
                'Settings 
                Inchsign = ""


                'Units Spesific Variables
                WeightFactor = 1
                WeightSign = "kg"
                'DataBase's
                DataBaseName1 = "PipeSTD"
                DataBaseName2 = "Sol" & Mid(Rating, 1, Len(Rating) - 1)
            End If

            'Resource Settings
            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            'ActiveDba Settings
            Sensor1 = 3 ' Mass
            Sensor2 = 3 ' Mass
            'Convert DataBase files to ActiveDba System
            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Reset the Highest Size (number)
                MainSize = LineQtyDbase1

                SaveSettings()
                Clicker()
            End If
            ' Runs after the upper clamp, so MainSize always ends at 6 or more when this sub gets
            ' this far.
            If MainSize < MinMainSize Then
                'Reset the Lowest Size (number)
                MainSize = MinMainSize

                SaveSettings()
                Clicker()
            End If
            '---General Function---
            'Designations
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            'Change Button Captions
            DesigBtns()
            ChkType = "U_R_Z_M"


            '1
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            '4
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            ' This check still runs even if a clamp changed MainSize, so the corrected size is the
            ' one tested.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
            Else
                Wbol7_Headers()
                GotoForm()
            End If
        Catch
            ' Any exception from the loaders, Mid or the form updates ends up here, after
            ' ActiveSub has taken the value of ActiveTab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
