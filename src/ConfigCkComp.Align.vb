Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A drop hides the dragged label on each visible sheet by parking it above the panel at Top
    ''' -20. Its text becomes "&amp;&amp;", which a Label with mnemonics on shows as one ampersand,
    ''' and its Tag becomes 1299, the same value every drop handler writes. If more than one sheet
    ''' is visible, each one loses its label.
    ''' </summary>
    Private Sub PanelTVis_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTVis.DragDrop
        If FlagStart Then Exit Sub
        If PanelCk.Visible = True Then
            lbNuev(lo).Text = "&&"
            lbNuev(lo).Top = -20
            lbNuev(lo).Tag = 1299 '999 + 300
        End If
        If PanelTal1.Visible = True Then
            lbTal1(lq).Text = "&&"
            lbTal1(lq).Top = -20
            lbTal1(lq).Tag = 1299 '999 + 300
        End If
        If PanelTal2.Visible = True Then
            lbTal2(lr).Text = "&&"
            lbTal2(lr).Top = -20
            lbTal2(lr).Tag = 1299 '999 + 300
        End If
    End Sub

    ''' <summary>
    ''' Left-aligns the selected (pink) labels of the visible check or ledger sheet to pmrO, then
    ''' clears the selection by restoring every label's normal back color. A Picture4 click also
    ''' reaches Picture4_Click, which acts on the receipt sheet.
    ''' </summary>
    Private Sub Picture1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture1.Click, Picture4.Click
        If PanelCk.Visible = True Then
            For i = 0 To 138
                ' Unselected labels keep their position; only the color reset below touches them.
                If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Left = pmrO
                lbNuev(i).BackColor = Color.FromArgb(225, 253, 208)
                ' Runs inside the loop, so it is called 139 times per click.
                SetCkCmdOn()
            Next
            ' With pmrT cleared, a later top align that has no new reference moves the selected
            ' labels to Top 0.
            pmrT = 0
        Else
            If PanelTal1.Visible = True Then
                For i = 0 To 138
                    If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Left = pmrO
                    lbTal1(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            If PanelTal2.Visible = True Then
                For i = 0 To 138
                    If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Left = pmrO
                    lbTal2(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Right-aligns the selected labels so each right edge lands at pmrR + pmrO. For example, with
    ''' pmrR 100, pmrO 20 and a 60-wide label, Left becomes 60 and Right becomes 120.
    ''' </summary>
    Private Sub Picture2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture2.Click, Picture5.Click
        If PanelCk.Visible = True Then
            For i = 0 To 138
                If lbNuev(i).BackColor = Color.Pink Then
                    i4 = lbNuev(i).Left + pmrR
                    ' Right is Left + Width, so this test skips only labels whose Width already
                    ' equals pmrR.
                    If lbNuev(i).Right <> i4 Then lbNuev(i).Left = pmrR + pmrO - lbNuev(i).Width
                End If
                lbNuev(i).BackColor = Color.FromArgb(225, 253, 208)
                SetCkCmdOn()
            Next
            pmrT = 0
        Else
            If PanelTal1.Visible = True Then
                For i = 0 To 138
                    If lbTal1(i).BackColor = Color.Pink Then
                        i4 = lbTal1(i).Left + pmrR
                        If lbTal1(i).Right <> i4 Then lbTal1(i).Left = pmrR + pmrO - lbTal1(i).Width
                    End If
                    lbTal1(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            If PanelTal2.Visible = True Then
                For i = 0 To 138
                    If lbTal2(i).BackColor = Color.Pink Then
                        i4 = lbTal2(i).Left + pmrR
                        If lbTal2(i).Right <> i4 Then lbTal2(i).Left = pmrR + pmrO - lbTal2(i).Width
                    End If
                    lbTal2(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Top-aligns the selected labels to pmrT on the visible check or ledger sheet, then clears the
    ''' selection.
    ''' </summary>
    Private Sub Picture3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture3.Click, Picture6.Click
        If PanelCk.Visible = True Then
            For i = 0 To 138
                If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Top = pmrT
                lbNuev(i).BackColor = Color.FromArgb(225, 253, 208)
                SetCkCmdOn()
            Next
            pmrT = 0
        Else
            If PanelTal1.Visible = True Then
                For i = 0 To 138
                    If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Top = pmrT
                    lbTal1(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            If PanelTal2.Visible = True Then
                For i = 0 To 138
                    If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Top = pmrT
                    lbTal2(i).BackColor = Color.White
                    SetCkCmdOn()
                Next
                pmrT = 0
                Exit Sub
            End If
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Replaces the system drag cursor with the gCursor one. UseDefaultCursors must be False, or
    ''' Windows Forms would override Cursor.Current with its own drag cursor. The Copy look shows
    ''' whenever the effect includes Copy; otherwise the no-drop look shows.
    ''' </summary>
    Private Sub PanelTcVis_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles PanelTcVis.GiveFeedback
        If FlagStart Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.No
        End If

        Cursor.Current = GCursorLabel.gCursor
    End Sub

    ''' <summary>
    ''' PanelTcNo and PanelTcInv serve here only as holders of the idle and hover images swapped
    ''' into PanelTcVis.
    ''' </summary>
    Private Sub PanelTcVis_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelTcVis.DragLeave
        PanelTcVis.BackgroundImage = PanelTcNo.BackgroundImage
    End Sub


    ''' <summary>
    ''' Dragging with the left button starts a Copy drag whose data is an empty string. DoDragDrop
    ''' does not return until the drag ends, and the drop handlers use lo rather than that data to
    ''' pick the label.
    ''' </summary>
    Private Sub PanelTcVis_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTcVis.MouseMove
        If FlagStart Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            PanelCompr.DoDragDrop("", DragDropEffects.Copy)
        End If
    End Sub


    ''' <summary>
    ''' Accepting Copy lets the drop happen, because the drag offers only Copy.
    ''' </summary>
    Private Sub PanelTcVis_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTcVis.DragEnter
        If FlagStart Then Exit Sub
        e.Effect = DragDropEffects.Copy
        PanelTcVis.BackgroundImage = PanelTcInv.BackgroundImage
    End Sub


    ''' <summary>
    ''' Hides the receipt label at index lo in the same way as the labels on the other sheets.
    ''' </summary>
    Private Sub PanelTcVis_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTcVis.DragDrop
        If FlagStart Then Exit Sub
        If PanelCompr.Visible = True Then
            lbCom(lo).Text = "&&"
            lbCom(lo).Top = -20
            lbCom(lo).Tag = 1299 '999 + 300
        End If
        ' Windows Forms raises no DragLeave after a drop, so the idle image is restored here.
        PanelTcVis.BackgroundImage = PanelTcNo.BackgroundImage
    End Sub

    ''' <summary>
    ''' Receipt-sheet left align: selected labels move to pmrL, not pmrO as on the other sheets, and
    ''' all labels return to beige.
    ''' </summary>
    Private Sub Picture4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture4.Click
        If PanelCompr.Visible = True Then
            For i = 0 To 138
                If lbCom(i).BackColor = Color.Pink Then lbCom(i).Left = pmrL
                lbCom(i).BackColor = Color.Beige
                SetComprCmdOn()
            Next
            pmrT = 0
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Uses the same right-edge rule as Picture2_Click, applied to the receipt labels.
    ''' </summary>
    Private Sub Picture5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture5.Click
        If PanelCompr.Visible = True Then
            For i = 0 To 138
                If lbCom(i).BackColor = Color.Pink Then
                    i4 = lbCom(i).Left + pmrR
                    If lbCom(i).Right <> i4 Then lbCom(i).Left = pmrR + pmrO - lbCom(i).Width
                End If
                lbCom(i).BackColor = Color.Beige
                SetComprCmdOn()
            Next
            pmrT = 0
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Top-aligns the selected receipt labels to pmrT; unlike the other receipt handlers, it calls
    ''' SetComprCmdOff for each label.
    ''' </summary>
    Private Sub Picture6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture6.Click
        If PanelCompr.Visible = True Then
            For i = 0 To 138
                If lbCom(i).BackColor = Color.Pink Then lbCom(i).Top = pmrT
                lbCom(i).BackColor = Color.Beige
                SetComprCmdOff()
            Next
            pmrT = 0
        Else
            Exit Sub
        End If
    End Sub

End Class
