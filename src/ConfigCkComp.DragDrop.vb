Imports System.Text.Json
Imports MySqlConnector
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.IO
Imports System.Management
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports gCursorLib.gCursor
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports nsoftware.InQB
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinEditors
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Imports Gnostice.PDFOne.Windows
Imports Gnostice.PDFOne.Windows.PDFViewer
Imports Infragistics.Win.UltraWinGrid

Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

#Region "CONFIGURACION ALINEACION CHEQUE ORIGINAL"
    'CONFIGURACION ALINEACION CHEQUE ORIGINAL
    Private Sub SaveDefaultConfCk()
        FileInUse = FreeFile()
        FileTemp = AppDir & "CkDefault.sppr"
        ' Deleting first means the binary file is rebuilt from nothing, so a shorter layout leaves
        ' no stale records from an earlier save. File.Delete does not throw when the file is
        ' missing.
        System.IO.File.Delete(FileTemp)
        ' The file is opened in Binary mode with an exclusive lock. Each FilePut below writes one
        ' CkDatos record right after the previous one, so the records sit in the file in the order
        ' they are written.
        FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        i2 = 0
        Try
            ' The first record is a header. Its tPos holds which radio button is checked (1, 2 or
            ' 3) rather than a coordinate. If none of rbc1 to rbc3 is checked, tPos keeps whatever
            ' value CkDatos last held.
            If rbc1.Checked = True Then CkDatos.tPos = 1
            If rbc2.Checked = True Then CkDatos.tPos = 2
            If rbc3.Checked = True Then CkDatos.tPos = 3
            CkDatos.lPos = 0
            CkDatos.nCampo = ""
            CkDatos.EnQueParte = 0
            ' The header goes out with EnQueParte 0, lPos 0 and an empty nCampo. A reader can tell
            ' it apart from label records, which carry part 1, 2 or 3.
            FilePut(FileInUse, CkDatos)
            '***************************************************************************************************************
            'PARTE 1 DEL CHEQUE
            '***************************************************************************************************************
            For i = 0 To 138
                ' Labels whose Tag equals 1299 are skipped and produce no record.
                If lbNuev(i).Tag <> 1299 Then
                    ' Each record stores the label's Top and Left in client pixels of its panel,
                    ' its trimmed text, and the part it belongs to.
                    CkDatos.tPos = lbNuev(i).Top
                    CkDatos.lPos = lbNuev(i).Left
                    CkDatos.nCampo = Trim(lbNuev(i).Text)
                    CkDatos.EnQueParte = 1
                    FilePut(FileInUse, CkDatos)
                    ' The loop ends after writing a label whose next neighbour has empty text, so
                    ' labels are expected to fill the array without gaps from index 0. For
                    ' example, with text at indices 0 to 4 and index 5 empty, five part-1 records
                    ' are written and the loop stops.
                    If lbNuev(i + 1).Text = "" Then Exit For
                    ' i2 is incremented only after the Exit For test, so the last record written
                    ' is not counted. With five records written, i2 ends at 4.
                    i2 = i2 + 1
                End If
            Next

            '****************************************************************************************************************
            'PARTE 2 DEL CHEQUE
            '****************************************************************************************************************
            For i = 0 To 138
                ' The first stub is saved the same way, with EnQueParte 2 and the same
                ' stop-at-next-empty rule. No counter is kept for this part.
                If lbTal1(i).Tag <> 1299 Then
                    CkDatos.tPos = lbTal1(i).Top
                    CkDatos.lPos = lbTal1(i).Left
                    CkDatos.nCampo = Trim(lbTal1(i).Text)
                    CkDatos.EnQueParte = 2
                    FilePut(FileInUse, CkDatos)
                    If lbTal1(i + 1).Text = "" Then Exit For
                End If
            Next

            ' ****************************************************************************************************************
            'PARTE 3 DEL CHEQUE
            '***************************************************************************************************************
            For i = 0 To 138
                ' The second stub follows with EnQueParte 3. Its records come after all part-1 and
                ' part-2 records.
                If lbTal2(i).Tag <> 1299 Then
                    CkDatos.tPos = lbTal2(i).Top
                    CkDatos.lPos = lbTal2(i).Left
                    CkDatos.nCampo = Trim(lbTal2(i).Text)
                    CkDatos.EnQueParte = 3
                    FilePut(FileInUse, CkDatos)
                    If lbTal2(i + 1).Text = "" Then Exit For
                    i4 = i4 + 1
                End If
            Next
        Catch ex As Exception
            ' Any error is shown to the user in a message box and is not rethrown, so the caller
            ' carries on as if the save had finished.
            MsgBox(ex.Message)
        Finally
            ' Closing the file releases the exclusive lock taken by FileOpen.
            FileClose(FileInUse)
        End Try
    End Sub

    ' CKALIN 12.NOV.2023
    Private Sub SetCkCmdOff()
        ' While a label is marked for alignment, the cheque command panel is disabled and the
        ' alignment panel is shown. SetCkCmdOn undoes both. The cheque handler and both stub
        ' handlers call this pair.
        PanelCmd.Enabled = False
        PanelAlinOn.Visible = True
    End Sub

    ' CKALIN 12.NOV.2023
    Private Sub SetCkCmdOn()
        PanelCmd.Enabled = True
        PanelAlinOn.Visible = False
    End Sub

    ''' <summary>
    ''' This is the voucher's version of the same pair, switching PanelCmdC and PanelAlinCOn. Only
    ''' the lbCom handler calls it.
    ''' </summary>
    Private Sub SetComprCmdOff()
        PanelCmdC.Enabled = False
        PanelAlinCOn.Visible = True
    End Sub

    Private Sub SetComprCmdOn()
        PanelCmdC.Enabled = True
        PanelAlinCOn.Visible = False
    End Sub

    '**************************************************************************
    '**************************************************************************
    'CONTROLES PARA LABELS DEL CHEQUE
    '**************************************************************************
    '**************************************************************************
    Private Sub lbCom_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While FlagStart is True, every handler here returns at once, so no marking, dragging or
        ' dropping can happen.
        If FlagStart = True Then Exit Sub
        Dim lb As System.Windows.Forms.Label = sender
        With lb
            ' Each label's Tag holds its own index in lbCom (the drop handler sets it), so lo
            ' points back to the label that was pressed.
            lo = .Tag
            ' A right-click toggles the alignment mark. A pink background means the label is
            ' marked.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If lbCom(lo).BackColor <> Color.Pink Then
                    ' pmrT equal to 0 means no reference has been taken yet. The first label
                    ' marked stores its Top, Left, width and original Left. For example, a label
                    ' at Top 40, Left 120, Right 200 gives pmrT 40, pmrL 120, pmrR 80 and pmrO
                    ' 120. Labels marked later leave these values alone.
                    If pmrT = 0 Then
                        pmrT = lbCom(lo).Top
                        pmrL = lbCom(lo).Left
                        pmrR = lbCom(lo).Right - lbCom(lo).Left
                        pmrO = pmrL
                    End If
                    lbCom(lo).BackColor = Color.Pink
                    SetComprCmdOff()
                    Exit Sub
                End If
                If lbCom(lo).BackColor = Color.Pink Then
                    lbCom(lo).BackColor = Color.Beige
                    ' When a mark is removed, the commands return only if no lbCom label in any of
                    ' the 139 slots is still pink. Then only pmrT and pmrL are cleared; pmrR and
                    ' pmrO keep their values.
                    For k As Integer = 0 To 138
                        If lbCom(k).BackColor = Color.Pink Then Exit Sub
                    Next k
                    SetComprCmdOn()
                    pmrT = 0
                    pmrL = 0
                    Exit Sub
                End If
            End If
            ' For a left press, the label's current position is copied into LP and TP. DragOver
            ' then replaces them with the pointer position. CShort throws an OverflowException for
            ' values above 32767.
            LP = CShort(lbCom(lo).Left)
            TP = CShort(lbCom(lo).Top)
            ' Flgg True tells the drop handler to move this existing label at index lo instead of
            ' filling a new slot.
            Flgg = True
            lbCom(lo).BackColor = Color.Beige
            ' gCursor builds a cursor image that shows the label's text in the voucher font. With
            ' the hot spot at top-left, the image's corner sits at the same point DragOver reads
            ' as the drop position.
            With GCursorLabel
                .gText = Trim(lb.Text)
                .gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.DrawText
                .gHotSpot = ContentAlignment.TopLeft
                .gTextColor = Color.Black
                .gFont = ComproFont
                .MakeCursor()
            End With
            Source = sender
            ' DoDragDrop blocks until the drop or cancel is over, so the drop handler still sees
            ' Flgg as True. Resetting Flgg afterwards also covers a drag that was cancelled.
            lb.DoDragDrop(lb.Text, Windows.Forms.DragDropEffects.Copy)
            Flgg = False
        End With

    End Sub

    Private Sub lbCom_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        If FlagStart = True Then Exit Sub
        ' Turning off the default cursors lets the gCursor image replace the system drag cursor.
        ' Effect is a flags value, so the Copy bit is tested with And.
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    Private Sub lbNuev_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If FlagStart = True Then Exit Sub
        ' In demo mode, the first press on a cheque label disables both the cheque and voucher
        ' panels and shows lbMsj, and no drag starts. Only this handler checks Demo.
        If Demo = "Si" Then
            PanelCompr.Enabled = False
            PanelCk.Enabled = False
            lbMsj.Visible = True
            Exit Sub
        End If
        Dim lb As System.Windows.Forms.Label = sender
        With lb
            ' lo is shared with the voucher handler. The cheque drop handler reads it to pick
            ' which lbNuev label to move.
            lo = .Tag
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If lbNuev(lo).BackColor <> Color.Pink Then
                    If pmrT = 0 Then
                        pmrT = lbNuev(lo).Top
                        pmrL = lbNuev(lo).Left
                        pmrR = lbNuev(lo).Right - lbNuev(lo).Left
                        pmrO = pmrL
                    End If
                    lbNuev(lo).BackColor = Color.Pink
                    SetCkCmdOff()
                    Exit Sub
                End If
                If lbNuev(lo).BackColor = Color.Pink Then
                    ' Unmarking gives the label back the cheque labels' normal background, the
                    ' same colour set before a drag.
                    lbNuev(lo).BackColor = Color.FromArgb(&HE1, &HFD, &HD0)
                    ' Only lbNuev is scanned. A pink label on either stub does not stop the cheque
                    ' commands from being turned back on here.
                    For k As Integer = 0 To 138
                        If lbNuev(k).BackColor = Color.Pink Then Exit Sub
                    Next k
                    SetCkCmdOn()
                    pmrT = 0
                    pmrL = 0
                    Exit Sub
                End If
            End If
            LP = CShort(lbNuev(lo).Left)
            TP = CShort(lbNuev(lo).Top)
            Flgg = True
            ' A label's colour is reset before it is dragged, so a label that was marked earlier
            ' loses its pink mark without the scan and SetCkCmdOn.
            lbNuev(lo).BackColor = Color.FromArgb(&HE1, &HFD, &HD0)
            With GCursorLabel
                .gText = Trim(lb.Text)
                .gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.DrawText
                .gHotSpot = ContentAlignment.TopLeft
                .gTextColor = Color.Black
                .gFont = CkFont
                .MakeCursor()
            End With
            Source = sender
            lb.DoDragDrop(lb.Text, Windows.Forms.DragDropEffects.Copy)
            Flgg = False
        End With
    End Sub
    Private Sub lbNuev_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    '**************************************************************************
    '**************************************************************************
    'CONTROLES PARA LABELS 1 TALON DEL CHEQUE
    '**************************************************************************
    '**************************************************************************
    Private Sub lbTal1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If FlagStart = True Then Exit Sub
        Dim lb As System.Windows.Forms.Label = sender
        With lb
            ' lq is the first stub's own index, kept apart from lo so PanelTal1_DragDrop can find
            ' the label being moved.
            lq = .Tag
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If lbTal1(lq).BackColor <> Color.Pink Then
                    ' The reference position pmrT, pmrL, pmrR and pmrO is shared with the cheque
                    ' and voucher handlers. Whichever label is marked first while pmrT is 0 sets
                    ' it.
                    If pmrT = 0 Then
                        pmrT = lbTal1(lq).Top
                        pmrL = lbTal1(lq).Left
                        pmrR = lbTal1(lq).Right - lbTal1(lq).Left
                        pmrO = pmrL
                    End If
                    lbTal1(lq).BackColor = Color.Pink
                    SetCkCmdOff()
                    Exit Sub
                End If
                If lbTal1(lq).BackColor = Color.Pink Then
                    ' Stub labels go back to a White background when unmarked.
                    lbTal1(lq).BackColor = Color.White
                    ' Only lbTal1 is scanned, although the cheque and the second stub use the same
                    ' SetCkCmdOn and SetCkCmdOff.
                    For k As Integer = 0 To 138
                        If lbTal1(k).BackColor = Color.Pink Then Exit Sub
                    Next k
                    SetCkCmdOn()
                    pmrT = 0
                    pmrL = 0
                    Exit Sub
                End If
            End If
            LP = CShort(lbTal1(lq).Left)
            TP = CShort(lbTal1(lq).Top)
            ' Flgh is the first stub's version of Flgg. PanelTal1_DragDrop reads it to choose
            ' between moving label lq and filling slot Lm.
            Flgh = True
            With GCursorLabel
                .gText = Trim(lb.Text)
                ' Unlike the other handlers, the auto-fit mode here comes from the TextAutoFit
                ' field instead of being fixed to DrawText.
                .gTextAutoFit = TextAutoFit
                .gHotSpot = ContentAlignment.TopLeft
                .gTextColor = Color.Black
                .gFont = CkFont
                .MakeCursor()
            End With
            Source = sender
            lb.DoDragDrop(lb.Text, Windows.Forms.DragDropEffects.Copy)
            Flgh = False
        End With
    End Sub
    Private Sub lbTal1_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    '**************************************************************************
    '**************************************************************************
    'CONTROLES PARA LABELS 2 TALON DEL CHEQUE
    '**************************************************************************
    '**************************************************************************
    Private Sub lbTal2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If FlagStart = True Then Exit Sub
        Dim lb As System.Windows.Forms.Label = sender
        With lb
            ' lr is the second stub's own index, read by PanelTal2_DragDrop when an existing label
            ' is moved.
            lr = .Tag
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If lbTal2(lr).BackColor <> Color.Pink Then
                    If pmrT = 0 Then
                        pmrT = lbTal2(lr).Top
                        pmrL = lbTal2(lr).Left
                        pmrR = lbTal2(lr).Right - lbTal2(lr).Left
                        pmrO = pmrL
                    End If
                    lbTal2(lr).BackColor = Color.Pink
                    SetCkCmdOff()
                    Exit Sub
                End If
                If lbTal2(lr).BackColor = Color.Pink Then
                    lbTal2(lr).BackColor = Color.White
                    For k As Integer = 0 To 138
                        If lbTal2(k).BackColor = Color.Pink Then Exit Sub
                    Next k
                    SetCkCmdOn()
                    pmrT = 0
                    pmrL = 0
                    Exit Sub
                End If
            End If
            LP = CShort(lbTal2(lr).Left)
            TP = CShort(lbTal2(lr).Top)
            ' Flgi marks a move of an existing second-stub label for PanelTal2_DragDrop. It is
            ' cleared after DoDragDrop returns, whether or not a drop happened.
            Flgi = True
            With GCursorLabel
                .gText = Trim(lb.Text)
                .gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.DrawText
                .gHotSpot = ContentAlignment.TopLeft
                .gTextColor = Color.Black
                .gFont = CkFont
                .MakeCursor()
            End With
            Source = sender
            lb.DoDragDrop(lb.Text, Windows.Forms.DragDropEffects.Copy)
            Flgi = False

        End With

    End Sub
    Private Sub lbTal2_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    '***************************************************************************************************************
    'CONTROLES PARA LISTBOX DEL CHEQUE
    '***************************************************************************************************************
    Private Sub ListBox2_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox2.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub Listbox2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseDown
        If FlagStart = True Then Exit Sub
        ' With nothing selected, there is no field name to drag.
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        With GCursorLabel
            .gText = Trim(ListBox2.Items(ListBox2.SelectedIndex).ToString)
            ' rv keeps the trimmed item text. That text is both the cursor caption and the drag
            ' payload.
            rv = .gText
            .gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.DrawText
            .gHotSpot = ContentAlignment.TopLeft
            .gTextColor = Color.Black
            ' The voucher field list previews in ComproFont, matching the voucher labels. ListBox1
            ' uses CkFont for the cheque.
            .gFont = ComproFont
            .MakeCursor()
        End With
        Source = sender
        ListBox2.DoDragDrop(rv, Windows.Forms.DragDropEffects.Copy)
    End Sub
    Private Sub ListBox2_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListBox2.GiveFeedback
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub
    Private Sub ListBox1_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub Listbox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        If FlagStart = True Then Exit Sub
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' f is read before the address-field check so the check can test the selected name.
        f = Trim(ListBox1.Items(ListBox1.SelectedIndex).ToString)
        '@@@@@@@@@@@@@@@@ 17.JUL.2025
        If PanelCk.Visible = True Then
            ' While the cheque panel is showing, the first press on one of these four address
            ' fields shows the Dir2NoNeeded message and returns without starting a drag. PDir2
            ' then stays True, so the next press on any of them drags normally.
            If f = "Dirección 2" Or f = "Ciudad" Or f = "País" Or f = "Zona Postal" Then
                If PDir2 = False Then
                    MsgId = "Dir2NoNeeded"
                    ErrMsgDialog.ShowDialog()
                    PDir2 = True
                    Exit Sub
                End If
            End If
        End If
        '@@@@@@@@@@@@@@@@ 17.JUL.2025
        '*****************************************************************************************************
        '10.ABR.2019
        With GCursorLabel
            ' Holding Ctrl sets vx to 1. Nothing here sets vx back to any other value.
            If My.Computer.Keyboard.CtrlKeyDown = True Then vx = 1
            rv = Trim(ListBox1.Items(ListBox1.SelectedIndex).ToString)
            ' rv is set before ChangeCampoPrintUnCk is called and read after it returns. The
            ' cursor text and the dropped payload are whatever rv holds at that point.
            ChangeCampoPrintUnCk() '11.ABR.2019
            .gText = rv
            .gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.DrawText
            .gHotSpot = ContentAlignment.TopLeft
            .gTextColor = Color.Black
            .gFont = CkFont
            .MakeCursor()
        End With
        ' Source keeps the control the drag started from; every drag-start handler sets it.
        Source = sender
        ListBox1.DoDragDrop(rv, Windows.Forms.DragDropEffects.Copy)
    End Sub
    Private Sub ListBox1_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListBox1.GiveFeedback
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    '***************************************************************************************************************
    '***************************************************************************************************************
    'CONTROLES PARA LABELS DEL CHEQUE
    '***************************************************************************************************************
    '***************************************************************************************************************
    Private Sub PanelCk_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCk.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
        ' DragEventArgs X and Y are screen coordinates, so PointToClient turns them into panel
        ' coordinates. For example, a pointer at screen (500, 300) over a panel whose client
        ' origin is at (200, 150) gives LP 300 and TP 150.
        With PanelCk.PointToClient(New Point(e.X, e.Y))
            LP = CShort(.X)
            TP = CShort(.Y)
        End With
    End Sub
    Private Sub PanelCk_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelCk.MouseMove
        If FlagStart = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moving the mouse over the panel with the left button held starts a drag whose text
            ' is empty.
            PanelCk.DoDragDrop("", Windows.Forms.DragDropEffects.Copy)
        End If
    End Sub
    Private Sub PanelCk_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCk.DragEnter
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub PanelCk_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCk.DragDrop
        If FlagStart = True Then Exit Sub
        If Not e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then Exit Sub
        If e.Data.GetData(Windows.Forms.DataFormats.Text).ToString = "" Then Exit Sub
        ' If Flgg is True, the existing cheque label lo is moved. Otherwise the next free slot Ln
        ' is filled. For example, with Ln at 3, a field dropped from ListBox1 goes into lbNuev(3)
        ' and Ln becomes 4.
        If Not Flgg Then ps = Ln Else ps = lo
        lbNuev(ps).Left = LP
        lbNuev(ps).Top = TP
        ' The label's text is whatever text payload the drag carried.
        b = e.Data.GetData(Windows.Forms.DataFormats.Text).ToString
        lbNuev(ps).Font = CkFont
        lbNuev(ps).Text = b
        ' Writing the index into Tag is what lets lbNuev_MouseDown find this label again through
        ' lo.
        lbNuev(ps).Tag = ps
        lbNuev(ps).AllowDrop = True
        lbNuev(ps).Visible = True
        ' The counter moves forward only for new labels, so moving a label does not use up a slot.
        If Not Flgg Then Ln = Ln + 1
        Flgg = False
        ' Flg2 is set True after every drop on the cheque panel.
        Flg2 = True
    End Sub
    '**************************************************************************
    '**************************************************************************
    'CONTROLES PARA LABELS TAL1 DEL CHEQUE
    '**************************************************************************
    '**************************************************************************
    Private Sub PanelTal1_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal1.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
        With PanelTal1.PointToClient(New Point(e.X, e.Y))
            LP = CShort(.X)
            TP = CShort(.Y)
        End With
    End Sub
    Private Sub PanelTal1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTal1.MouseMove
        If FlagStart = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PanelTal1.DoDragDrop("", Windows.Forms.DragDropEffects.Copy)
        End If
    End Sub
    Private Sub PanelTal1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal1.DragEnter
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub PanelTal1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal1.DragDrop
        If FlagStart = True Then Exit Sub
        If Not e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then Exit Sub
        If e.Data.GetData(Windows.Forms.DataFormats.Text).ToString = "" Then Exit Sub
        ' This is the first-stub version of the cheque drop: label lq is moved while Flgh is True,
        ' otherwise slot Lm is filled and Lm moves forward.
        If Not Flgh Then ps = Lm Else ps = lq
        lbTal1(ps).Left = LP
        lbTal1(ps).Top = TP
        ' Position is set from the last DragOver before the text is set, so a new label appears
        ' where the pointer was released.
        b = e.Data.GetData(Windows.Forms.DataFormats.Text).ToString
        lbTal1(ps).Font = CkFont
        lbTal1(ps).Text = b
        lbTal1(ps).Tag = ps
        lbTal1(ps).AllowDrop = True
        lbTal1(ps).Visible = True
        If Not Flgh Then Lm = Lm + 1
        Flgh = False
        Flg2 = True
    End Sub
    '**************************************************************************
    '**************************************************************************
    'CONTROLES PARA LABELS TAL2 DEL CHEQUE
    '**************************************************************************
    '**************************************************************************
    Private Sub PanelTal2_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal2.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
        With PanelTal2.PointToClient(New Point(e.X, e.Y))
            LP = CShort(.X)
            TP = CShort(.Y)
        End With
    End Sub
    Private Sub PanelTal2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTal2.MouseMove
        If FlagStart = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PanelTal2.DoDragDrop("", Windows.Forms.DragDropEffects.Copy)
        End If
    End Sub
    Private Sub PanelTal2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal2.DragEnter
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub PanelTal2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTal2.DragDrop
        If FlagStart = True Then Exit Sub
        If Not e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then Exit Sub
        If e.Data.GetData(Windows.Forms.DataFormats.Text).ToString = "" Then Exit Sub
        ' This is the second-stub version: label lr is moved while Flgi is True, otherwise slot Lz
        ' is filled and Lz moves forward.
        If Not Flgi Then ps = Lz Else ps = lr
        lbTal2(ps).Left = LP
        lbTal2(ps).Top = TP
        b = e.Data.GetData(Windows.Forms.DataFormats.Text).ToString
        lbTal2(ps).Font = CkFont
        lbTal2(ps).Text = b
        lbTal2(ps).Tag = ps
        lbTal2(ps).AllowDrop = True
        lbTal2(ps).Visible = True
        If Not Flgi Then Lz = Lz + 1
        Flgi = False
        Flg2 = True
    End Sub
    '***************************************************************************************************************
    '***************************************************************************************************************
    'CONTROLES PARA LABELS DE COMPROBANTES
    '***************************************************************************************************************
    '***************************************************************************************************************
    Private Sub PanelCompr_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCompr.DragOver, PanelB2.DragOver
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
        ' This handler serves both PanelCompr and PanelB2, but it always converts against
        ' PanelCompr. Positions are therefore relative to PanelCompr whichever panel raised the
        ' event.
        With PanelCompr.PointToClient(New Point(e.X, e.Y))
            LP = CShort(.X)
            TP = CShort(.Y)
        End With
    End Sub
    Private Sub PanelCompr_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelCompr.MouseMove, PanelB2.MouseMove
        If FlagStart = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Dragging with the left button on either panel starts an empty-text drag from
            ' PanelCompr.
            PanelCompr.DoDragDrop("", Windows.Forms.DragDropEffects.Copy)
        End If
    End Sub
    Private Sub PanelCompr_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCompr.DragEnter, PanelB2.DragEnter
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
    End Sub
    Private Sub PanelCompr_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelCompr.DragDrop, PanelB2.DragDrop
        If FlagStart = True Then Exit Sub
        If Not e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then Exit Sub
        If e.Data.GetData(Windows.Forms.DataFormats.Text).ToString = "" Then Exit Sub
        ' Voucher drops use the same Flgg, lo and Ln as cheque drops.
        If Not Flgg Then ps = Ln Else ps = lo
        lbCom(ps).Left = LP
        lbCom(ps).Top = TP
        b = e.Data.GetData(Windows.Forms.DataFormats.Text).ToString
        lbCom(ps).Font = ComproFont
        lbCom(ps).Text = b
        ' Tag is set to the label's own index so lbCom_MouseDown can find it again.
        lbCom(ps).Tag = ps
        lbCom(ps).AllowDrop = True
        lbCom(ps).Visible = True
        If Not Flgg Then Ln = Ln + 1
        Flgg = False

    End Sub
    Private Sub rb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.Click
        If FlagStart = True Then Exit Sub
        ' Clicking the button for a panel that is already visible does nothing. Otherwise the
        ' other two panels are hidden and BringToFront puts the chosen panel above them.
        If PanelCk.Visible = True Then Exit Sub
        PanelTal1.Visible = False
        PanelTal2.Visible = False
        PanelCk.BringToFront()
        PanelCk.Visible = True
        Label25.Visible = False
        ub9.Visible = False
    End Sub
    Private Sub rb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.Click
        If FlagStart = True Then Exit Sub
        If PanelTal1.Visible = True Then Exit Sub
        PanelCk.Visible = False
        PanelTal2.Visible = False
        PanelTal1.BringToFront()
        PanelTal1.Visible = True
        Label25.Visible = False
        ub9.Visible = False
    End Sub
    Private Sub rb3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.Click
        If FlagStart = True Then Exit Sub
        If PanelTal2.Visible = True Then Exit Sub
        PanelCk.Visible = False
        PanelTal1.Visible = False
        PanelTal2.BringToFront()
        PanelTal2.Visible = True
        ' Label25 and ub9 are shown only with the second stub's panel. rb1 and rb2 hide them.
        Label25.Visible = True
        ub9.Visible = True
    End Sub
    Private Sub ub9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub9.Click
        If FlagStart = True Then Exit Sub
        ' "Sí" a "¿Desea copiar el Talonario 1 a este Talonario?": las etiquetas del Talonario 1
        ' pasan al Talonario 2 en las mismas posiciones; las borradas (Tag 1299) siguen borradas.
        For k As Integer = 0 To 138
            lbTal2(k).Font = lbTal1(k).Font
            lbTal2(k).Top = lbTal1(k).Top
            lbTal2(k).Left = lbTal1(k).Left
            lbTal2(k).Text = lbTal1(k).Text
            lbTal2(k).Tag = If(lbTal1(k).Tag = 1299, 1299, k)
            lbTal2(k).Visible = lbTal1(k).Text <> ""
        Next k
        Lz = Lm
        Flg2 = True
        Label25.Visible = False
        ub9.Visible = False
    End Sub

    ''' <summary>
    ''' All 139 slots of the four label arrays get empty text and zero position, width and Tag.
    ''' Visible is left as it was. Ln, Lm and Lz go back to 0 so the next drops refill from index 0,
    ''' which keeps labels without gaps as SaveDefaultConfCk expects.
    ''' </summary>
    Private Sub LimpiarPantalla()
        For i = 0 To 138
            lbNuev(i).Top = 0
            lbNuev(i).Left = 0
            lbNuev(i).Text = ""
            lbNuev(i).Tag = 0
            lbNuev(i).Width = 0

            lbTal1(i).Top = 0
            lbTal1(i).Left = 0
            lbTal1(i).Text = ""
            lbTal1(i).Tag = 0
            lbTal1(i).Width = 0

            lbTal2(i).Top = 0
            lbTal2(i).Left = 0
            lbTal2(i).Text = ""
            lbTal2(i).Tag = 0
            lbTal2(i).Width = 0

            lbCom(i).Top = 0
            lbCom(i).Left = 0
            lbCom(i).Text = ""
            lbCom(i).Tag = 0
            lbCom(i).Width = 0
        Next

        Ln = 0
        Lm = 0
        Lz = 0

    End Sub

    ''' <summary>
    ''' This cursor handling is the same as for the labels, so a drag started over PanelTVis shows
    ''' the gCursor image.
    ''' </summary>
    Private Sub PanelTVis_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles PanelTVis.GiveFeedback
        If FlagStart = True Then Exit Sub
        e.UseDefaultCursors = False
        If (e.Effect And Windows.Forms.DragDropEffects.Copy) = Windows.Forms.DragDropEffects.Copy Then
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.Copy
        Else
            GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.None
        End If
        Windows.Forms.Cursor.Current = GCursorLabel.gCursor
    End Sub

    Private Sub PanelTVis_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelTVis.DragLeave
        ' DragLeave puts back PanelTNo's image. It has no FlagStart check, so it runs even while
        ' FlagStart is True.
        PanelTVis.BackgroundImage = PanelTNo.BackgroundImage
    End Sub

    Private Sub PanelTVis_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTVis.MouseMove
        If FlagStart = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left-button move over PanelTVis starts an empty-text drag through PanelCk, not
            ' through PanelTVis.
            PanelCk.DoDragDrop("", Windows.Forms.DragDropEffects.Copy)
        End If
    End Sub
    Private Sub PanelTVis_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelTVis.DragEnter
        If FlagStart = True Then Exit Sub
        e.Effect = Windows.Forms.DragDropEffects.Copy
        ' While a drag is over PanelTVis, its background changes to PanelTInv's image until
        ' DragLeave changes it back.
        PanelTVis.BackgroundImage = PanelTInv.BackgroundImage
    End Sub

#End Region


End Class
