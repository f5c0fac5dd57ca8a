' Fills the header cells and pipe data labels for the current swage size, and builds the list of
' reduced sizes for the selected nominal bore. Both routines work on the shared ActiveDba table.
' Fswa3_Headers writes captions into row MainSize and shows them on frmPipedata.
' DesigSwageSmallSizeList scans the table and makes sure PipeReducedSize is one of the listed
' sizes.
Imports System.Math
Partial Module Module1

    Public Sub Fswa3_Headers()
        Try
            ' Columns 11 to 17 get fixed captions. Column 12 joins columns 5 and 6, each followed
            ' by an inch sign.
            ActiveDba(1, MainSize, 11) = "37.5*"
            ActiveDba(1, MainSize, 12) = ActiveDba(1, MainSize, 5) & Inchsign & " ~ " & ActiveDba(1, MainSize, 6) & Inchsign
            ActiveDba(1, MainSize, 13) = "Long Nipple"
            ActiveDba(1, MainSize, 14) = "Close Nipple"
            ActiveDba(1, MainSize, 15) = "Short Nipple"
            ActiveDba(1, MainSize, 16) = "Plain End"
            ActiveDba(1, MainSize, 17) = "Bevel End"
            ' Column 18 takes the weight from column 7 for 40/STD, 8 for 80/XS, 9 for 160 or 10
            ' for XXS. Any other schedule leaves it unchanged.
            If Sch = "40" Or Sch = "STD" Then : ActiveDba(1, MainSize, 18) = ActiveDba(1, MainSize, 7) : End If
            If Sch = "80" Or Sch = "XS" Then : ActiveDba(1, MainSize, 18) = ActiveDba(1, MainSize, 8) : End If
            If Sch = "160" Then : ActiveDba(1, MainSize, 18) = ActiveDba(1, MainSize, 9) : End If
            If Sch = "XXS" Then : ActiveDba(1, MainSize, 18) = ActiveDba(1, MainSize, 10) : End If
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " Sch-" & Sch
            If Units = "Imperial" Then : AnyString = "/ft" : Else : AnyString = "/m" : End If
            ' Val turns an empty or non-numeric weight into 0, which is then shown as "N/A". A
            ' value such as "2.718" shows as 2.72.
            TempString = Round(Val(ActiveDba(1, MainSize, 18)), 2)
            If TempString = "0" Then : TempString = "N/A" : End If
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign & AnyString
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ""
            ' Label7 sits 8 pixels above the status strip, half its width, with an 8 pixel gap
            ' from its right edge.
            frmPipedata.Label7.Top = (frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height) - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub DesigSwageSmallSizeList()
        Dim Index As Integer
        Dim Row As Object
        Try
            PipeReducedSize = PipeReducedSize

            ' The scan below reads ActiveDba rows 1 to LineQtyDbase1.
            LoadDataBase1()

            ssc = 0

            ' ssc counts every row whose list column equals PipeNominalBore2. The reduced size is
            ' read from two columns to the right.
            For Row = 1 To LineQtyDbase1 Step 1
                If ActiveDba(1, Row, ListCol) = PipeNominalBore2 Then
                    ssc = ssc + 1
                    If ActiveDba(1, Row, ListCol + 2) <> "" Then
                        ReducedSize(ssc) = ActiveDba(1, Row, ListCol + 2)
                        AnyString = ActiveDba(1, Row, ListCol + 2)
                        AnyString2 = ReducedSize(ssc)
                        A = A
                    End If
                End If
            Next Row

            ReducedSizeQty = ssc
            WT_Found = "No"

            ' A linear search sets WT_Found to "Yes" when any listed size equals PipeReducedSize.
            For Index = 1 To ReducedSizeQty
                AnyString = ReducedSize(Index)
                If ReducedSize(Index) = PipeReducedSize Then : WT_Found = "Yes" : End If
            Next Index

            ' When there is no match, the last size in the list becomes the selection.
            If WT_Found = "No" Then : PipeReducedSize = ReducedSize(ReducedSizeQty) : End If
        Catch ex As Exception
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

End Module
