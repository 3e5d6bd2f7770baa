''' <summary>
''' Fills two combo boxes at load with the COM ports and board IDs that an external port library
''' reports, and shows a dialog instead when either list is unavailable. Choosing a port shows its
''' board ID and cable number, and choosing a board shows up to four of its COM ports. Each query
''' passes a space- or NUL-filled string as an output buffer, and the reply is read back as ASCII
''' bytes, one number per byte.
''' </summary>
Public Class Samp

    Private Sub Samp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim comm As Dialog1 = New Dialog1
        Dim sel As Dialog2 = New Dialog2
        Dim ComPortList As String
        Dim ComPortByte() As Byte
        Dim BoardList As String
        Dim ListValue As Byte
        Dim BoardListByte() As Byte
        Dim ListCounter As Byte
        Dim ListSize As Byte

        'Is there any board connected to the PC?        
        ListSize = rsportui.GetComPort(0, 0)
        If (ListSize <> 0) Then 'Yes
            ' Fill combo1 with supported list of COM ports
            ComPortList = New String(" "c, ListSize)
            ReDim ComPortByte(ListValue)
            rsportui.GetComPort(ComPortList, ListSize)
            ComPortByte = System.Text.ASCIIEncoding.ASCII.GetBytes(ComPortList)
            For ListCounter = 0 To (ListSize - 1)
                ' Each byte is a port number, and Trim removes the leading space that Str puts
                ' before positive values, so byte 3 becomes "COM3".
                CCom.Items.Add("COM" & Trim(Str(ComPortByte(ListCounter))))
            Next ListCounter
            ' Setting the index raises CCom_SelectedIndexChanged, which fills the board and cable
            ' labels for the first port without user input.
            CCom.SelectedIndex = 0
        Else 'No
            comm.ShowDialog()
        End If

        'Is there any board selected on PCI Bus?
        ListValue = rsportui.GetBoardId(0, 0)
        ' 255 means no board is selected and opens the selection dialog, while a count of 0 leaves
        ' the combo empty.
        If (ListValue = 255) Then 'No select board dialog
            sel.ShowDialog()
        ElseIf (ListValue > 0) Then 'Yes
            ' Fill combo2 with supported list of board ID
            BoardList = New String(" "c, ListValue)
            ReDim BoardListByte(ListValue)
            rsportui.GetBoardId(BoardList, ListValue)
            BoardListByte = System.Text.ASCIIEncoding.ASCII.GetBytes(BoardList)
            For ListCounter = 0 To (ListValue - 1)
                ' Str keeps its leading space here, so byte 2 becomes " 2", and Val in
                ' CBoard_SelectedIndexChanged reads it back as 2.
                CBoard.Items.Add(Str(BoardListByte(ListCounter)))
            Next ListCounter
            ' Raises CBoard_SelectedIndexChanged so the port labels match the first board.
            CBoard.SelectedIndex = 0
        End If

    End Sub
    'Close the application
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click

        Windows.Forms.Application.Exit()

    End Sub
    ' Return board ID and cable no of selected COM port
    Private Sub CCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCom.SelectedIndexChanged
        Dim BoardId As String
        Dim CableNo As String
        Dim BoardIdByte As Byte()
        Dim CableNoByte As Byte()

        BoardId = New String(" "c, 1)
        CableNo = New String(" "c, 1)
        ReDim BoardIdByte(1)
        ReDim CableNoByte(1)
        If (rsportui.GetBoardIdCableNo(CCom.Text, BoardId, CableNo)) Then
            BoardIdByte = System.Text.ASCIIEncoding.ASCII.GetBytes(BoardId)
            CableNoByte = System.Text.ASCIIEncoding.ASCII.GetBytes(CableNo)
            LBoard.Text = Str(BoardIdByte(0))
            LCable.Text = "Port" & Str(CableNoByte(0))
        Else
            ' Clearing both labels keeps the previous port's values off the form.
            LBoard.Text = ""
            LCable.Text = ""
        End If
    End Sub

    'Return all COM ports of the selected board
    Private Sub CBoard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoard.SelectedIndexChanged
        Dim ComPort As String
        Dim BoardIdByte As Byte
        Dim CableNoByte As Byte()

        ' Four NUL characters give one slot per port, and a slot still zero after the call means
        ' there is no port, so that label pair is hidden.
        ComPort = New String(Chr(0), 4)
        ReDim CableNoByte(4)
        BoardIdByte = Val(CBoard.Text)
        If (rsportui.GetCableNo(BoardIdByte, ComPort, 4)) Then
            CableNoByte = System.Text.ASCIIEncoding.ASCII.GetBytes(ComPort)
            If (CableNoByte(0) = 0) Then
                LPort1.Hide()
                Label1.Hide()
            Else
                LPort1.Text = "COM" & Str(CableNoByte(0))
                LPort1.Show()
                Label1.Show()
            End If
            If (CableNoByte(1) = 0) Then
                LPort2.Hide()
                Label2.Hide()
            Else
                LPort2.Text = "COM" & Str(CableNoByte(1))
                LPort2.Show()
                Label2.Show()
            End If
            If (CableNoByte(2) = 0) Then
                LPort3.Hide()
                Label3.Hide()
            Else
                LPort3.Text = "COM" & Str(CableNoByte(2))
                LPort3.Show()
                Label3.Show()
            End If
            If (CableNoByte(3) = 0) Then
                LPort4.Hide()
                Label4.Hide()
            Else
                LPort4.Text = "COM" & Str(CableNoByte(3))
                LPort4.Show()
                Label4.Show()
            End If
        Else
            ' On failure every label pair is hidden rather than left showing the previous board's
            ' ports.
            LPort1.Hide()
            Label1.Hide()
            LPort2.Hide()
            Label2.Hide()
            LPort3.Hide()
            Label3.Hide()
            LPort4.Hide()
            Label4.Hide()
        End If
    End Sub
End Class
