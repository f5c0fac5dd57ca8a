' Fills chart axis labels for imperial ASME pressure classes and keeps the per-user settings. One
' routine writes pressure and temperature label text into the shared ActiveDba array for the
' current MainSize and sets Xshift and Yshift, choosing the set by Units and ASMEClass. The
' remaining routines are Load/Save pairs. Each pair moves one module-level setting to or from a
' value of the same name under the program's Tabs key in HKEY_CURRENT_USER. Failed loads go to
' ErrorCatch after the routine's name is put in ActiveSub, except LoadMainSize and LoadSmallSize,
' which call AddDefaultSettings instead.
#Region "Imports"

Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Math
Imports System.String
Imports System.IO.Path

Imports DrateNor.Functions
Imports DrateNor.Registry
Imports DrateNor.Convert
Imports DrateNor.FlangesAsme
Imports DrateNor.FlangesDin
Imports DrateNor.FlangesJis
Imports DrateNor.SupportUpdate

Imports DrateNor.Errors_Warnings

Imports DrateNor.My.Resources

#End Region

Partial Module Module1

#Region "Public Declarations"

    'Databases -------------------------------------------------------------

    'Common

#End Region

    ' THIS CODE ADDED REPRESENTS ALL THOSE STANDARDS WHERE IMPERIAL UNITS ARE UNIFORM ACCROSS THE STANDARD.
    ' IT CAN BE EXPANDED, BY COPTING LINE AS ABOVE AND RENUMBERING BY ONE (1) THEN MODIFING THE VALUES.
    Public Sub AxesGroup_3_1_Imperial()

        ' Each class has its own If rather than an ElseIf chain. ASMEClass holds one string at a
        ' time, so at most one block runs. When Units is not "Imperial", or the class is not one
        ' of the seven listed, nothing runs and ActiveDba, Xshift and Yshift keep their earlier
        ' values. MainSize must already hold the current size, for example from LoadMainSize,
        ' because it is the second index of every write.
        If Units = "Imperial" And ASMEClass = "150#" Then
            ' Slots 50 to 57 hold eight pressure labels in even steps from zero. For 150# the step
            ' is 50, so slot 57 reads 350 PSIG. Only first-index value 1 is written.
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "50 PSIG"
            ActiveDba(1, MainSize, 52) = "100 PSIG"
            ActiveDba(1, MainSize, 53) = "150 PSIG"
            ActiveDba(1, MainSize, 54) = "200 PSIG"
            ActiveDba(1, MainSize, 55) = "250 PSIG"
            ActiveDba(1, MainSize, 56) = "300 PSIG"
            ActiveDba(1, MainSize, 57) = "350 PSIG"
            ' Slots 60 to 65 hold six temperature labels in steps of 160 up to 800, identical in
            ' every class block. Slots 58 and 59 are never written here.
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            ' Xshift is 1.25 in every block. Yshift times the top pressure label is about 700 in
            ' each block: here 2 × 350 = 700, for 300# 0.666 × 1050 ≈ 700, and for 2500# 0.1 ×
            ' 7000 = 700. A block copied for a new class keeps this pattern when Yshift is set to
            ' 700 divided by its slot 57 pressure.
            Xshift = 1.25
            Yshift = 2
        End If
        ' The pressure step triples to 150 PSIG, reaching 1050 at slot 57, so Yshift drops to 700
        ' / 1050 ≈ 0.666.
        If Units = "Imperial" And ASMEClass = "300#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "150 PSIG"
            ActiveDba(1, MainSize, 52) = "300 PSIG"
            ActiveDba(1, MainSize, 53) = "450 PSIG"
            ActiveDba(1, MainSize, 54) = "600 PSIG"
            ActiveDba(1, MainSize, 55) = "750 PSIG"
            ActiveDba(1, MainSize, 56) = "900 PSIG"
            ActiveDba(1, MainSize, 57) = "1050 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.666
        End If
        ' The labels and shifts match the 300# block exactly, so both classes produce the same
        ' scale.
        If Units = "Imperial" And ASMEClass = "400#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "150 PSIG"
            ActiveDba(1, MainSize, 52) = "300 PSIG"
            ActiveDba(1, MainSize, 53) = "450 PSIG"
            ActiveDba(1, MainSize, 54) = "600 PSIG"
            ActiveDba(1, MainSize, 55) = "750 PSIG"
            ActiveDba(1, MainSize, 56) = "900 PSIG"
            ActiveDba(1, MainSize, 57) = "1050 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.666
        End If
        ' Steps of 250 PSIG reach 1750 at slot 57, and 700 / 1750 gives the 0.4 Yshift.
        If Units = "Imperial" And ASMEClass = "600#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "250 PSIG"
            ActiveDba(1, MainSize, 52) = "500 PSIG"
            ActiveDba(1, MainSize, 53) = "750 PSIG"
            ActiveDba(1, MainSize, 54) = "1000 PSIG"
            ActiveDba(1, MainSize, 55) = "1250 PSIG"
            ActiveDba(1, MainSize, 56) = "1500 PSIG"
            ActiveDba(1, MainSize, 57) = "1750 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.4
        End If
        ' Steps of 400 PSIG reach 2800, and 700 / 2800 gives 0.25.
        If Units = "Imperial" And ASMEClass = "900#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "400 PSIG"
            ActiveDba(1, MainSize, 52) = "800 PSIG"
            ActiveDba(1, MainSize, 53) = "1200 PSIG"
            ActiveDba(1, MainSize, 54) = "1600 PSIG"
            ActiveDba(1, MainSize, 55) = "2000 PSIG"
            ActiveDba(1, MainSize, 56) = "2400 PSIG"
            ActiveDba(1, MainSize, 57) = "2800 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.25
        End If
        ' Steps of 600 PSIG reach 4200, and 700 / 4200 ≈ 0.1667, written here as 0.166.
        If Units = "Imperial" And ASMEClass = "1500#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "600 PSIG"
            ActiveDba(1, MainSize, 52) = "1200 PSIG"
            ActiveDba(1, MainSize, 53) = "1800 PSIG"
            ActiveDba(1, MainSize, 54) = "2400 PSIG"
            ActiveDba(1, MainSize, 55) = "3000 PSIG"
            ActiveDba(1, MainSize, 56) = "3600 PSIG"
            ActiveDba(1, MainSize, 57) = "4200 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.166
        End If
        ' Steps of 1000 PSIG reach 7000, the widest range, giving the smallest Yshift, 700 / 7000
        ' = 0.1.
        If Units = "Imperial" And ASMEClass = "2500#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "1000 PSIG"
            ActiveDba(1, MainSize, 52) = "2000 PSIG"
            ActiveDba(1, MainSize, 53) = "3000 PSIG"
            ActiveDba(1, MainSize, 54) = "4000 PSIG"
            ActiveDba(1, MainSize, 55) = "5000 PSIG"
            ActiveDba(1, MainSize, 56) = "6000 PSIG"
            ActiveDba(1, MainSize, 57) = "7000 PSIG"
            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "160F"
            ActiveDba(1, MainSize, 62) = "320F"
            ActiveDba(1, MainSize, 63) = "480*"
            ActiveDba(1, MainSize, 64) = "640F"
            ActiveDba(1, MainSize, 65) = "800F"
            Xshift = 1.25
            Yshift = 0.1
        End If

    End Sub

#Region "Load/Save Registry"

#Region "Tab1"

    ''' <summary>
    ''' Reads MainSize from the Tabs key. An absent value name returns the supplied default "", and
    ''' an absent key returns Nothing. Either way, a missing setting reaches MainSize as an empty
    ''' value rather than raising an exception.
    ''' </summary>
    Public Sub LoadMainSize()

        Try
            ' GetValue returns an Object, which VB converts on assignment to MainSize's declared
            ' type. A stored value that type can't accept throws here and lands in the Catch.
            MainSize = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSize", "")

        Catch
            ' A failed read or conversion goes to AddDefaultSettings instead of ErrorCatch, which
            ' most other loads use. MainSize is left as it was before the call.
            AddDefaultSettings()
        End Try

    End Sub

    ''' <summary>
    ''' Writes under the same value name that LoadMainSize reads, so a save followed by a load
    ''' returns the same setting. SetValue creates the Tabs key if it does not exist yet.
    ''' </summary>
    Public Sub SaveMainSize()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSize", MainSize)
        Catch
            ' ActiveSub is set before ErrorCatch is called, so the failing routine's name is
            ' already in place when ErrorCatch runs. Each later Catch that calls ErrorCatch
            ' follows the same order.
            ActiveSub = "SaveMainSize"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors LoadMainSize for SmallSize, including the fall-back to AddDefaultSettings on any
    ''' failure.
    ''' </summary>
    Public Sub LoadSmallSize()

        Try
            SmallSize = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "SmallSize", "")
        Catch
            ' A failure here hands recovery to AddDefaultSettings and leaves SmallSize unchanged.
            AddDefaultSettings()
        End Try

    End Sub

    Public Sub SaveSmallSize()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "SmallSize", SmallSize)
        Catch
            ActiveSub = "SaveSmallSize"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' ASMEClass is the string that AxesGroup_3_1_Imperial compares against "150#" through "2500#".
    ''' If it loads as "" or any other unlisted text, none of that routine's blocks run. Unlike the
    ''' two size loads, a failure here is reported through ErrorCatch.
    ''' </summary>
    Public Sub LoadASMEClass()

        Try
            ASMEClass = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ASMEClass", "")

        Catch
            ActiveSub = "ASMEClass"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveASMEClass()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ASMEClass", ASMEClass)
        Catch
            ActiveSub = "SaveASMEClass"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' ASMEClass2 has its own value name, so it is stored apart from ASMEClass and saving one never
    ''' changes the other.
    ''' </summary>
    Public Sub LoadASMEClass2()

        Try
            ASMEClass2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ASMEClass2", "")

        Catch
            ActiveSub = "ASMEClass2"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveASMEClass2()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ASMEClass2", ASMEClass2)
        Catch
            ActiveSub = "SaveASMEClass2"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Face, Sch, Rating, Actuator and ValveClass below all follow this pattern. Each is read with
    ''' "" as the default when its value is missing, and each failure goes to ErrorCatch with the
    ''' routine's own name in ActiveSub.
    ''' </summary>
    Public Sub LoadFace()

        Try
            Face = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Face", "")
        Catch
            ActiveSub = "LoadFace"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveFace()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Face", Face)
        Catch
            ActiveSub = "SaveFace"
            ErrorCatch()
        End Try

    End Sub

    Public Sub LoadSch()

        Try
            Sch = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Sch", "")
        Catch
            ActiveSub = "LoadSch"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveSch()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Sch", Sch)
        Catch
            ActiveSub = "SaveSch"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Rating is stored as its own value, separate from ASMEClass and ValveClass, so the three
    ''' settings load and save independently.
    ''' </summary>
    Public Sub LoadRating()

        Try
            Rating = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Rating", "")
        Catch
            ActiveSub = "LoadRating"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveRating()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Rating", Rating)
        Catch
            ActiveSub = "SaveRating"
            ErrorCatch()
        End Try

    End Sub

    Public Sub LoadActuator()

        Try
            Actuator = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Actuator", "")
        Catch
            ActiveSub = "LoadActuator"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveActuator()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Actuator", Actuator)
        Catch
            ActiveSub = "SaveActuator"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' ValveClass is a separate value name from ASMEClass and ASMEClass2, so saving it leaves both
    ''' of those untouched.
    ''' </summary>
    Public Sub LoadValveClass()

        Try
            ValveClass = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ValveClass", "")
        Catch
            ActiveSub = "LoadValveClass"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveValveClass()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ValveClass", ValveClass)
        Catch
            ActiveSub = "SaveValveClass"
            ErrorCatch()
        End Try

    End Sub


#Region "Common"

    ''' <summary>
    ''' Metric and imperial pressure and temperature choices are kept in four separate values:
    ''' PressMet, TempMet, PressImp and TempImp. Saving one system's value leaves the other system's
    ''' stored value unchanged.
    ''' </summary>
    Public Sub LoadPressMet()

        Try
            PressMet = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PressMet", "")
        Catch
            ActiveSub = "LoadPressMet"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SavePressMet()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PressMet", PressMet)

        Catch
            ActiveSub = "SavePressMet"
            ErrorCatch()
        End Try

    End Sub

    Public Sub LoadTempMet()

        Try
            TempMet = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "TempMet", "")
        Catch
            ActiveSub = "LoadTempMet"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveTempMet()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "TempMet", TempMet)
        Catch
            ActiveSub = "SaveTempMet"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' The imperial pressure setting uses its own value name, so loading it does not touch
    ''' PressMet.
    ''' </summary>
    Public Sub LoadPressImp()

        Try
            PressImp = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PressImp", "")

        Catch
            ActiveSub = "LoadPressImp"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SavePressImp()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PressImp", PressImp)
        Catch
            ActiveSub = "SavePressImp"
            ErrorCatch()
        End Try

    End Sub

    Public Sub LoadTempImp()

        Try
            TempImp = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "TempImp", "")
        Catch
            ActiveSub = "LoadTempImp"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveTempImp()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "TempImp", TempImp)
        Catch
            ActiveSub = "SaveTempImp"
            ErrorCatch()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' MatGroup and Material are kept under different value names, so each can be loaded or saved
    ''' without the other.
    ''' </summary>
    Public Sub LoadMatGroup()

        Try
            MatGroup = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MatGroup", "")
        Catch
            ActiveSub = "LoadMatGroup"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveMatGroup()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MatGroup", MatGroup)
        Catch
            ActiveSub = "SaveMatGroup"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' An absent FullorEmpty value loads as "", which differs from any stored setting. Code that
    ''' tests this variable must allow for an empty result on a first run.
    ''' </summary>
    Public Sub LoadFullorEmpty()

        Try
            FullorEmpty = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "FullorEmpty", "")

        Catch
            ActiveSub = "LoadFullorEmpty"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveFullorEmpty()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "FullorEmpty", FullorEmpty)
        Catch
            ActiveSub = "SaveFullorEmpty"
            ErrorCatch()
        End Try

    End Sub

    Public Sub LoadMaterial()

        Try
            Material = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Material", "")
        Catch
            ActiveSub = "LoadMaterial"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveMaterial()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Material", Material)
        Catch
            ActiveSub = "SaveMaterial"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' An absent value returns the default "". If InsThkIndex is declared numeric, "" cannot be
    ''' converted, so the load ends in ErrorCatch rather than setting zero.
    ''' </summary>
    Public Sub LoadInsThkIndex()

        Try
            InsThkIndex = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "InsThkIndex", "")
        Catch
            ActiveSub = "LoadInsThkIndex"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveInsThkIndex()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "InsThkIndex", InsThkIndex)
        Catch
            ActiveSub = "SaveInsThkIndex"
            ErrorCatch()
        End Try

    End Sub

    '############# SUP DRAW

    Public Sub LoadInsThk2Index()

        Try
            ' InsThk2Index is stored apart from InsThkIndex, so the two selections can differ and
            ' each one round-trips on its own.
            InsThk2Index = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "InsThk2Index", "")
        Catch
            ActiveSub = "LoadInsThk2Index"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SaveInsThk2Index()

        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "InsThk2Index", InsThk2Index)
        Catch
            ActiveSub = "SaveInsThk2Index"
            ErrorCatch()
        End Try

    End Sub

#Region "Tab2"

    ''' <summary>
    ''' PipeWallThk is read like the other settings, with "" for a missing value and ErrorCatch for
    ''' any failure.
    ''' </summary>
    Public Sub LoadPipeWallThk()

        Try
            PipeWallThk = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeWallThk", "")
        Catch
            ActiveSub = "LoadPipeWallThk"
            ErrorCatch()
        End Try

    End Sub

    Public Sub SavePipeWallThk()

        Try
            ' Writes the current PipeWallThk under the name that LoadPipeWallThk reads, creating
            ' the Tabs key if it is absent.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeWallThk", PipeWallThk)
        Catch
            ActiveSub = "SavePipeWallThk"
            ErrorCatch()
        End Try

    End Sub

#End Region

#End Region

#End Region

End Module
