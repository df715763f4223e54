' Solves a simply supported beam carrying point loads and plots its shear and moment diagrams. The
' solve handler reads the span and the loads, sorts the loads by position, computes the two
' support reactions, then the shear and moment at each load, and shows them in a grid. The two
' chart handlers read the arrays and load count that the solve left in the class fields, so they
' only make sense after a successful solve.
Imports MSChart20Lib
Public Class frmmain

    Dim L, Ay, By As Double
    ''' <summary>
    ''' Index 0 holds the left support and index nofloads+1 the right end, so a run needs nofloads+2
    ''' slots; the fixed size of 101 covers up to 99 loads.
    ''' </summary>
    Dim P(100), x(100), temp, temp2 As Double
    Dim V(100), M(100) As Double
    Dim nofloads As Integer
    ''' <summary>
    ''' Class-level loop counters, shared by every handler.
    ''' </summary>
    Dim i, j As Integer
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val reads only a point as the decimal mark, so the local one is turned into a point first.
        Dim separator As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        L = Val(txtlength.Text.Replace(separator, "."))
        ' Int drops any fraction, so a count of 2.7 becomes 2.
        nofloads = Int(Val(txtnofloads.Text))
        Ay = 0
        By = 0
        If L <= 0 Or nofloads <= 0 Then
            MsgBox("Πρεπει να εισάγετε τα δεδομενα", MsgBoxStyle.Critical, "Προσοχή")
            ' The diagrams would read the rejected count, so they wait for the next solve.
            Button2.Visible = False
            Button3.Visible = False
            Exit Sub
        End If
        ' ReDim without Preserve empties the arrays, which is harmless because every value is
        ' entered afterwards; it makes room for the end row at nofloads+1.
        If nofloads > 95 Then
            ReDim P(5 + nofloads)
            ReDim x(5 + nofloads)
            ReDim M(5 + nofloads)
            ReDim V(5 + nofloads)
        End If
        For i = 1 To nofloads
            P(i) = Val(InputBox("Φορτίο P" & i & " (kN)", "Εισαγωγή φορτίων επί της δοκού").Replace(separator, "."))
            x(i) = Val(InputBox("Απόσταση φορτίου P" & i & " από την αρχή (m)", "Εισαγωγή θέσεων φορτίων").Replace(separator, "."))
            If x(i) < 0 Then
                MsgBox("H απόσταση πρέπει να είναι θετικός αριθμός", MsgBoxStyle.Critical)
                ' Stepping the counter back makes Next return to the same index, so the load is
                ' asked for again.
                i = i - 1
            End If
            If x(i) > L Then
                MsgBox("H απόσταση δεν πρέπει να υπερβαίνει το συνολικό μήκος", MsgBoxStyle.Critical)
                i = i - 1
            End If

        Next
        'sort!!!
        For i = 1 To nofloads
            For j = i + 1 To nofloads
                If x(i) > x(j) Then
                    temp = x(i)
                    temp2 = P(i)
                    x(i) = x(j)
                    P(i) = P(j)
                    x(j) = temp
                    P(j) = temp2
                End If
            Next
        Next


        For i = 1 To nofloads
            ' Moment equilibrium about each support: a load P at x gives Ay a share of P(L-x)/L
            ' and By a share of Px/L. Example: L=10, P=20, x=4 gives Ay=12, By=8. The sums are
            ' rounded once, after the loop.
            Ay = Ay + P(i) * (L - x(i)) / L
            By = By + P(i) * x(i) / L
        Next i
        Ay = Math.Round(Ay, 2)
        By = Math.Round(By, 2)
        lblAy.Text = Ay & " (kN)"
        lblBy.Text = By & " (kN)"
        ' Mono stacks the label behind the beam picture that it sits on; raise it so it shows.
        lblBy.BringToFront()

        V(0) = Ay
        M(0) = 0
        x(0) = 0
        ' V(i) is the shear just right of load i, and M(i) adds the area of the shear block before
        ' it. For the example L=10, P=20, x=4: V(0)=12, V(1)=-8, M(1)=0+12*4=48. Each step rounds,
        ' so rounding carries forward.
        For i = 1 To nofloads
            V(i) = Math.Round(V(i - 1) - P(i), 2)
            M(i) = Math.Round(M(i - 1) + V(i - 1) * (x(i) - x(i - 1)), 2)
        Next
        ' At the right support both shear and moment return to zero.
        V(nofloads + 1) = 0
        M(nofloads + 1) = 0
        x(nofloads + 1) = L
        With grdDiagrama
            .RowHeadersWidth = 100
            .RowCount = nofloads + 2
            .RowHeadersVisible = False
            ' Row i of the grid holds position, shear and moment for index i.
            For i = 0 To nofloads + 1
                .Rows(i).Cells(0).Value = x(i)
                .Rows(i).Cells(1).Value = V(i)
                .Rows(i).Cells(2).Value = M(i)
            Next i
            .Visible = True
        End With

        Me.Height = 610
        Button2.Visible = True
        Button3.Visible = True
        Button4.Location = New Point(489, 232)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        With AxMSChart1
            .ShowLegend = False


            With .Plot.Axis(VtChAxisId.VtChAxisIdY).AxisTitle
                .VtFont.Size = 10
                .Visible = True
                .Text = "M (kNm)"
            End With
            With .Plot.Axis(VtChAxisId.VtChAxisIdX).AxisTitle
                .VtFont.Size = 10
                .Visible = True
                .Text = "Length (m)"
            End With
            .Title.VtFont.Size = 10
            .Title.Text = "Beam momment diagram"

            .Plot.Axis(VtChAxisId.VtChAxisIdY).AxisScale.type = VtChScaleType.VtChScaleTypeLinear
            .Plot.Axis(VtChAxisId.VtChAxisIdX).AxisScale.type = VtChScaleType.VtChScaleTypeLinear
            .Plot.UniformAxis = False
        End With

        AxMSChart1.ColumnCount = 2
        AxMSChart1.RowCount = nofloads + 2
        ' The chart's DataGrid rows start at 1, so row i takes array index i-1. The moment is
        ' plotted with its sign flipped.
        For i = 1 To nofloads + 2
            AxMSChart1.DataGrid.SetData(i, 1, x(i - 1), False)
            AxMSChart1.DataGrid.SetData(i, 2, -1 * M(i - 1), False)
        Next
        AxMSChart1.Visible = True
        Me.Width = 759
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        With AxMSChart1
            .ShowLegend = False


            With .Plot.Axis(VtChAxisId.VtChAxisIdY).AxisTitle
                .VtFont.Size = 10
                .Visible = True
                .Text = "V (kN)"
            End With
            With .Plot.Axis(VtChAxisId.VtChAxisIdX).AxisTitle
                .VtFont.Size = 10
                .Visible = True
                .Text = "Length (m)"
            End With
            .Title.VtFont.Size = 10
            .Title.Text = "Shear force diagram"

            .Plot.Axis(VtChAxisId.VtChAxisIdY).AxisScale.type = VtChScaleType.VtChScaleTypeLinear
            .Plot.Axis(VtChAxisId.VtChAxisIdX).AxisScale.type = VtChScaleType.VtChScaleTypeLinear
            .Plot.UniformAxis = False
        End With

        ' Each load position appears twice, first with the shear to its left and then with the
        ' shear to its right, so the plot draws a vertical step. For one load at 4 on a 10 m span
        ' with Ay=12: xx=0,4,4,10,10 and vv=12,12,-8,-8,0.
        Dim xx(2 * nofloads + 5), vv(2 * nofloads + 5)
        xx(0) = x(0)
        vv(0) = V(0)
        For i = 1 To nofloads + 1
            xx(2 * i - 1) = x(i)
            vv(2 * i - 1) = V(i - 1)
            xx(2 * i) = x(i)
            vv(2 * i) = V(i)
        Next
        AxMSChart1.ColumnCount = 2
        ' Two points for each load and for the right end, plus the starting point, give
        ' 2*nofloads+3 rows.
        AxMSChart1.RowCount = 2 * nofloads + 3
        For i = 1 To 2 * nofloads + 3
            AxMSChart1.DataGrid.SetData(i, 1, xx(i - 1), False)
            AxMSChart1.DataGrid.SetData(i, 2, vv(i - 1), False)
        Next
        AxMSChart1.Visible = True
        Me.Width = 759
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
