' Shows one measurement row from a grid in a borderless, rounded, draggable dialog where only the
' note can be edited. The constructor copies the row's cells into private fields, the load handler
' pushes them into the labels and note box, and the save handler writes the note back through
' PublicFunction.UpdateMResult keyed by the row's Tag.
Imports System.Drawing.Drawing2D
Public Class BGResultEditForm

    ''' <summary>
    ''' This is the record key passed to UpdateMResult on save. It is read from the grid row's Tag,
    ''' so that Tag must be set or the constructor throws.
    ''' </summary>
    Dim AutoNo As String = String.Empty
    Private sDataTime As String
    Private iTimeInterval As Integer
    Private ValueTitle1 As String
    Private Value1 As String
    Private AC_PC As String
    Private note As String

    Public Sub New(ByVal GridData As DataGridViewRow)
        InitializeComponent()
        AutoNo = GridData.Tag.ToString
        ' The date cell is converted, reformatted with the main form's date format, and joined to
        ' the raw time cell by one space.
        sDataTime = PublicFunction.DateFormat(PublicFunction.DateTime2String_Date(GridData.Cells("MR_Date").Value), MainForm.sDateFormat) + " " + GridData.Cells("MR_Time").Value.ToString
        ' Convert.ToInt16 throws on a DBNull or non-numeric cell, so this cell must hold a small
        ' whole number.
        iTimeInterval = Convert.ToInt16(GridData.Cells("slotVlue").Value)
        ValueTitle1 = GridData.Cells("MR_ParameterType").Value.ToString
        Value1 = GridData.Cells("MR_Value1").Value.ToString
        AC_PC = GridData.Cells("slot").Value.ToString
        note = GridData.Cells("MR_Note").Value.ToString
        TB_Note.Focus()
    End Sub


    Private Sub BGResultEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = MainForm.APP_Title

        lb_DateTime.Text = MainForm.Default.rm.GetString("Date") & "/" & MainForm.Default.rm.GetString("Time")
        lb_DateTime_value.Text = sDataTime
        lb_P1.Text = ValueTitle1
        lb_Slot.Text = MainForm.Default.rm.GetString("AcPcGen")
        lb_P1_value.Text = Value1
        lb_Slot_value.Text = AC_PC
        TB_Note.Text = note
        setToolTip()
        ' The region is cut from the size the form has at this point. A later resize does not
        ' reshape it.
        adjustForm()
    End Sub

    ''' <summary>
    ''' Builds a rounded rectangle from four quarter arcs in 20 by 20 bounding squares, giving a
    ''' corner radius of 10, and CloseAllFigures joins them with straight edges. For a 300 by 200
    ''' form the squares sit at (0,0), (280,0), (280,180) and (0,180).
    ''' </summary>
    Private Sub adjustForm()
        Dim graphicsPath As GraphicsPath = New GraphicsPath()

        Dim w As Single = Size.Width
        Dim h As Single = Size.Height
        Dim aw As Single = 20
        Dim ah As Single = 20

        graphicsPath.AddArc(0, 0, aw, ah, 180, 90)
        graphicsPath.AddArc(w - aw, 0, aw, ah, 270, 90)
        graphicsPath.AddArc(w - aw, h - ah, aw, ah, 0, 90)
        graphicsPath.AddArc(0, h - ah, aw, ah, 90, 90)

        graphicsPath.CloseAllFigures()

        ' The Region builds its own geometry from the path, so the path can be disposed right
        ' after.
        Me.Region = New Region(graphicsPath)
        graphicsPath.Dispose()

    End Sub
    Private Sub setToolTip()
        TT_BGResultEditForm.SetToolTip(PB_Cancel, MainForm.Default.rm.GetString("Button_Cancel"))
        TT_BGResultEditForm.SetToolTip(PB_Save, MainForm.Default.rm.GetString("Save"))
    End Sub

    Private Sub BGResultFormCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PB_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Me.Close()
    End Sub

    ''' <summary>
    ''' Hovering shows the Select image, pressing shows Enter, releasing returns to Select, and
    ''' leaving restores the plain image. The Save handlers below follow the same pattern.
    ''' </summary>
    Private Sub PB_Cancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Cancel.Image = My.Resources.Button_Cancel_Select
    End Sub

    Private Sub PB_Cancel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Cancel.Image = My.Resources.Button_Cancel_Enter
    End Sub

    Private Sub PB_Cancel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Cancel.Image = My.Resources.Button_Cancel_Select
    End Sub

    Private Sub PB_Cancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Cancel.Image = My.Resources.Button_Cancel
    End Sub

    'set form move
    Private mouse_offset As Point
    Private Sub BGResultEditForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Stores the press point inside the form, negated, so each move can subtract it from the
        ' screen cursor position.
        mouse_offset = New Point(-e.X, -e.Y)
    End Sub

    Private Sub BGResultEditForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Dim mousePos As Point = Control.MousePosition
            mousePos.Offset(mouse_offset.X, mouse_offset.Y)
            ' Keeps the grabbed point under the cursor. Pressing at (15,8) and then moving with
            ' the cursor at screen (415,308) places the form at (400,300).
            Location = mousePos
        End If
    End Sub

    Private Sub PB_Save_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Save.Image = My.Resources.Button_Save_Select
    End Sub

    Private Sub PB_Save_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Save.Image = My.Resources.Button_Save_Enter
    End Sub

    Private Sub PB_Save_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Save.Image = My.Resources.Button_Save_Select
    End Sub

    Private Sub PB_Save_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Save.Image = My.Resources.Button_Save
    End Sub
    Private Sub PB_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The form closes after either message, so a failed save discards the edited note.
        If PublicFunction.UpdateMResult(AutoNo, TB_Note.Text) Then
            MessageBox.Show(MainForm.Default.rm.GetString("SoftwareSet_SaveOK"), MainForm.APP_Title)
        Else
            MessageBox.Show(MainForm.Default.rm.GetString("SoftwareSet_SaveFail"), MainForm.APP_Title)
        End If
        Me.Close()
    End Sub
End Class
