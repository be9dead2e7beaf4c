' A margin dialog in which four trackbars set the top, bottom, left and right page margins as
' percentages. Each change is clamped, shown in a label, copied into a public field and drawn as a
' blue rectangle on a preview panel. The fields change only when a trackbar moves, and
' ClearPageArea zeroes them without moving the trackbars.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class AdvSettingForm1
    ''' <summary>
    ''' The handlers fill these fields: tx from the left trackbar, ty from the top, bx from the
    ''' right and by from the bottom.
    ''' </summary>
    Public tx As Integer
    Public ty As Integer
    Public bx As Integer
    Public by As Integer

    Private graph As Graphics = CreateGraphics()
    Public Sub ClearPageArea()
        tx = 0
        ty = 0
        bx = 0
        by = 0

    End Sub

    Private Sub btnOk1_Click(sender As System.Object, e As System.EventArgs) Handles btnOk1.Click
        Me.Close()
    End Sub


    Private Sub AdvSettingForm1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        _drawPageArea()
    End Sub

    Private Sub _drawPageArea()
        Dim panelW As Integer = pnlPageArea1.Width
        Dim panelH As Integer = pnlPageArea1.Height
        ' With a 200-pixel panel, left 10 and right 20, areaX is 200/100*10+1 = 21 and areaW is
        ' 200-40-3-21+1 = 137.
        Dim areaX As Integer = CInt(panelW / 100 * tbLeft1.Value + 1)
        Dim areaY As Integer = CInt(panelH / 100 * tbTop1.Value + 1)
        Dim areaW As Integer = CInt(panelW - panelW / 100 * tbRight1.Value - 3 - areaX + 1)
        Dim areaH As Integer = CInt(panelH - panelH / 100 * tbBottom1.Value - 3 - areaY + 1)
        Dim pp As Pen = New Pen(Color.Blue, 3)
        ' Each redraw assigns a new bitmap as BackgroundImage and disposes the one it replaces.
        Dim bit As Bitmap = New Bitmap(panelW, panelH)
        pnlPageArea1.BackgroundImage?.Dispose()
        pnlPageArea1.BackgroundImage = bit
        Dim gph As Graphics = Graphics.FromImage(bit)
        gph.DrawRectangle(pp, areaX, areaY, areaW, areaH)
        gph.Dispose()
        pp.Dispose()
    End Sub

    Private Sub tbTop1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles tbTop1.ValueChanged
        ' Keeps top plus bottom at or below 91. With bottom 50 and top 45, top is reset to 41.
        ' That assignment raises ValueChanged again, and the second pass updates the label and
        ' redraws.
        If (99 - tbBottom1.Value - tbTop1.Value) < 8 Then
            tbTop1.Value = 99 - tbBottom1.Value - 8
            Exit Sub
        End If
        lblTop1.Text = tbTop1.Value.ToString + "%"
        ty = tbTop1.Value
        _drawPageArea()
    End Sub

    Private Sub tbBottom1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles tbBottom1.ValueChanged
        ' This is the same limit as the top handler, written as a sum.
        If (tbBottom1.Value + tbTop1.Value) > 91 Then
            tbBottom1.Value = 99 - tbTop1.Value - 8
            Exit Sub
        End If
        lblBottom1.Text = tbBottom1.Value.ToString + "%"
        by = tbBottom1.Value
        _drawPageArea()
    End Sub

    Private Sub tbLeft1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles tbLeft1.ValueChanged
        ' Applies the same clamp to the left and right margins.
        If (99 - tbRight1.Value - tbLeft1.Value) < 8 Then
            tbLeft1.Value = 99 - tbRight1.Value - 8
            Exit Sub
        End If
        lblLeft1.Text = tbLeft1.Value.ToString + "%"
        tx = tbLeft1.Value
        _drawPageArea()
    End Sub

    Private Sub tbRight1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles tbRight1.ValueChanged
        If (tbRight1.Value + tbLeft1.Value) > 91 Then
            tbRight1.Value = 99 - tbLeft1.Value - 8
            Exit Sub
        End If
        lblRight1.Text = tbRight1.Value.ToString + "%"
        bx = tbRight1.Value
        _drawPageArea()
    End Sub
End Class
