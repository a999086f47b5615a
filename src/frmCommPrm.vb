' Lets the user view and change the communication parameters of the scanned device, on one or two
' serial ports. The constructor makes the form an MDI child of frmMain. It then fills the ID,
' baud-rate and parity combo boxes, filtering rows of the BaudRate and Paridade tables by the
' device ID that MDB_FunIntGetIDDevice returns for the model and revision parsed from
' gArrayScan(1). Load shows the port state packed into gtypCmdLook.intStatus and sets the
' Portuguese captions. ReadDevice repeats the model lookup, picks a one- or two-port layout and
' calls the matching Fun_BlnReadCommPrm* reader, enabling the edit groups and send button only
' when that read succeeds.
Option Compare Text

Imports DAO.DBEngine
Imports DAO

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing this form always brings frmOnline back into view; the close itself is never
    ''' cancelled here.
    ''' </summary>
    Private Sub frmCommPrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmOnline.Show()
    End Sub

    ''' <summary>
    ''' Decodes three separate bits of gtypCmdLook.intStatus into the port, mode and last-write
    ''' fields, then applies the captions.
    ''' </summary>
    Private Sub frmCommPrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Bit 0 selects the port: And &H1 yields 0 or 1, and plus one gives port 1 or 2; the
        ' integer reaches Text through implicit conversion, as Option Strict is not on.
        txtPortaConec.Text = (gtypCmdLook.intStatus And &H1) + 1
        ' Bit 1 set means the port runs in default mode, and only then is the gbPrmDefault group
        ' shown.
        If (gtypCmdLook.intStatus And &H2) = 0 Then
            txtStatusPorta.Text = "Normal"

            gbPrmDefault.Visible = False

        Else
            txtStatusPorta.Text = "Default"
            gbPrmDefault.Visible = True
        End If
        ' Bit 2 is isolated, shifted down by integer division and offset to 1 or 2; for example
        ' intStatus = 6 (binary 110) gives port 1, "Default" and last write 2.
        txtUltimaEscrita.Text = (gtypCmdLook.intStatus And &H4) \ 4 + 1

        ' atualiza o idioma
        sub_UpdateLanguage_frmCommPrm()

    End Sub

    ''' <summary>
    ''' Sets fixed Portuguese captions; only the controls named here change, and the port 2 group
    ''' gets only its group titles, so its inner labels keep their designer text.
    ''' </summary>
    Sub sub_UpdateLanguage_frmCommPrm()

        ' formulario
        Me.Text = "Parâmetros de comunicação"

        ' gruopbox
        gbPorta1Comm.Text = "Porta 1"
        gbPrmAtuaisP1.Text = "Parâmetros Atuais"

        ' label id
        lblP1IdAtual.Text = "ID:"

        ' label baudrate
        lblAtualP1BR.Text = "Baud Rate:"

        ' label paridade
        lblP1ParAtual.Text = "Paridade:"
        lblDR1Atual.Text = "Atraso resposta:"

        ' gruopbox
        gbPrmNovosP1.Text = "Parâmetros Novos"

        ' label id
        lblP1IdNovo.Text = "ID:"

        ' label baudrate
        lblNovoP1BR.Text = "Baud Rate:"

        ' label paridade
        lblP1ParNovo.Text = "Paridade:"
        lblDR1Novo.Text = "Atraso resposta:"


        ' gruopbox
        gbPorta2Comm.Text = "Porta 2"
        gbPrmAtuaisP2.Text = "Parâmetros Atuais"

    End Sub

    ''' <summary>
    ''' Parses the model from gArrayScan, maps it to a device ID, arranges the form for that
    ''' device's port count, and reads the current parameters from the device.
    ''' </summary>
    Public Sub ReadDevice()
        Dim intTentativa As Integer
        Dim strModelo() As String
        Dim shrModeloRev As Short
        Dim Rev As String
        Dim intIdDevice As Integer
        Dim blnOK As Boolean
        Dim ptLoc As Point

        ' gArrayScan(0) is passed unchanged as the first argument of whichever reader function
        ' runs; it is not checked here.
        intTentativa = gArrayScan(0)

        ' gArrayScan(1) holds the model string with parts separated by "/"; part 0 is the model
        ' name used for the lookup and passed to the two-port readers.
        strModelo = gArrayScan(1).Split("/"c)

        ' The revision is the second character of the last part, e.g. a last part "R2" gives "2";
        ' with no "/" the model part itself is used, and a part shorter than two characters makes
        ' Substring throw.
        Rev = strModelo(strModelo.GetUpperBound(0))
        Rev = Rev.Substring(1, 1)
        ' The implicit String-to-Short conversion needs a digit; a letter raises
        ' InvalidCastException.
        shrModeloRev = Rev
        ' Pesquisa o Id do equipamento
        intIdDevice = MDB_FunIntGetIDDevice(strModelo(0), shrModeloRev)
        ' Faz a leitura dos parametros de comunicação
        blnOK = False
        ' Each branch sets the layout, then reads the device, then enables controls by the result;
        ' ID 3 and any unlisted ID change nothing and read nothing.
        Select Case intIdDevice
            Case 1, 4, 5, 6 ' WUC131 / WUC120 / WT131 / WT120
                ' The info group takes the port 2 slot before that group is hidden, and the form
                ' shrinks to 346 pixels high to drop the freed space.
                gbInformacao1.Location = gbPorta2Comm.Location
                gbPorta2Comm.Visible = False
                Me.Height = 346
                blnOK = Fun_BlnReadCommPrm(intTentativa, intIdDevice)
                ' On a failed read the port 1 group and the send button stay disabled, so nothing
                ' can be sent without a successful read.
                If blnOK Then
                    gbPorta1Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If

                ' These IDs have no response-delay setting, so all delay controls are hidden; the
                ' other branches set them visible again, so their state never depends on an
                ' earlier call.
                lblDR1Atual.Visible = False
                txtDR1Atual.Visible = False
                lblDR1Un.Visible = False
                lblDR1Novo.Visible = False
                nUDDelayRespostaP1.Visible = False
                lblDR2Un.Visible = False

            ' Two-port layout: port 2 is shown and the info group is placed below it at a fixed
            ' position.
            Case 2 ' WUC711
                gbPorta2Comm.Visible = True
                ptLoc.X = 4
                ptLoc.Y = 498
                gbInformacao1.Location = ptLoc
                blnOK = Fun_BlnReadCommPrmWUC711(intTentativa, intIdDevice, strModelo(0))
                If blnOK Then
                    gbPorta1Comm.Enabled = True
                    gbPorta2Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    gbPorta2Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If

                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True

            ' Only the second port is used for this ID: port 1's group and gbComm are hidden, and
            ' port 2's group moves into port 1's place.
            Case 26 'WUC711 Revs L e M

                gbPorta1Comm.Visible = False
                gbPorta2Comm.Visible = True
                gbPorta2Comm.Enabled = True
                gbPorta2Comm.Location = gbPorta1Comm.Location
                gbComm.Visible = False
                Me.Height = 346
                ptLoc.X = 4
                ptLoc.Y = 198
                gbInformacao1.Location = ptLoc
                blnOK = Fun_BlnReadCommPrmWUC711(intTentativa, intIdDevice, strModelo(0))
                ' On success only port 2 is enabled, since port 1 stays hidden for this ID.
                If blnOK Then
                    gbPorta1Comm.Enabled = False
                    gbPorta2Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    gbPorta2Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If

                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True
            ' ID 3 has an empty branch: no layout change and no read.
            Case 3 ' WUC101 / WUC101H

            ' Same single-port layout as the first branch, but these IDs keep the response-delay
            ' controls visible.
            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31, 40 'WUC111 / WUC911 / WUC821 / WUC721 / WUC511 / WUC211 / WUC836 / WUC111N / WUC422 / WT211
                'WT211
                gbInformacao1.Location = gbPorta2Comm.Location
                gbPorta2Comm.Visible = False
                Me.Height = 346
                blnOK = Fun_BlnReadCommPrm(intTentativa, intIdDevice)
                If blnOK Then
                    gbPorta1Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True

            ' Two-port layout like ID 2, but read through Fun_BlnReadCommPrmWBT306 with the model
            ' name.
            Case 19, 34 ' WBT306 / WBT306M
                gbPorta2Comm.Visible = True
                ptLoc.X = 4
                ptLoc.Y = 498
                gbInformacao1.Location = ptLoc
                blnOK = Fun_BlnReadCommPrmWBT306(intTentativa, intIdDevice, strModelo(0))
                If blnOK Then
                    gbPorta1Comm.Enabled = True
                    gbPorta2Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    gbPorta2Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True

            ' Handled exactly like the branch for IDs 10 to 40: one port, delay controls shown.
            Case 36, 37, 38, 39, 41, 42 ' WUC007-G2 / WUC836D / WUC864 / WUC821-G2 / WUC021-G2 / WUC0XX-Gx
                gbInformacao1.Location = gbPorta2Comm.Location
                gbPorta2Comm.Visible = False
                Me.Height = 346
                blnOK = Fun_BlnReadCommPrm(intTentativa, intIdDevice)
                If blnOK Then
                    gbPorta1Comm.Enabled = True
                    cmdEnviar.Enabled = True
                Else
                    gbPorta1Comm.Enabled = False
                    cmdEnviar.Enabled = False
                End If
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before Sub_Initialize, because Sub_Initialize fills combo boxes
    ''' that InitializeComponent creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' frmMain becomes the MDI parent and is shown, so this child form has a visible container.
        frmMain.Show()
        Call Sub_Initialize()

    End Sub

    ''' <summary>
    ''' Fills the new-value combos for the device found from gArrayScan(1); an ID with no matching
    ''' branch leaves the baud-rate and parity combos empty.
    ''' </summary>
    Private Sub Sub_Initialize()
        ' Carrega a combo com os possíveis Id de comum no WUC111
        Dim intCont As Integer
        Dim strSQL As String = ""
        Dim rstBaudRate As Recordset
        Dim rstParEPa As Recordset
        Dim strModelo() As String
        Dim shrModeloRev As Short
        Dim Rev As String
        Dim intIdDevice As Integer

        cmdEnviar.Visible = True
        ' IDs 1 to 255 are offered for both ports whatever the device.
        For intCont = 1 To 255
            cmbNovoIDP1.Items.Add(intCont)
            cmbNovoIDP2.Items.Add(intCont)
        Next intCont

        strModelo = gArrayScan(1).Split("/"c)

        ' Same revision parsing as ReadDevice, with the same exceptions on a short or non-numeric
        ' last part.
        Rev = strModelo(strModelo.GetUpperBound(0))
        Rev = Rev.Substring(1, 1)
        shrModeloRev = Rev
        ' Pesquisa o Id do equipamento
        intIdDevice = MDB_FunIntGetIDDevice(strModelo(0), shrModeloRev)

        strSQL = "SELECT * FROM BaudRate ; "
        ' No ORDER BY is given, so the combo items appear in whatever order the recordset returns.
        rstBaudRate = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' An empty BaudRate table skips the loop and leaves the baud-rate combos empty.
        If rstBaudRate.EOF = False Then
            Do While rstBaudRate.EOF = False
                ' Carrega a combo com os possíveis baud rate do WUC111
                With cmbNovoBaudRateP1
                    ' Each row's rate is filtered per device ID; the With block targets port 1,
                    ' and only the two-port IDs also fill port 2's combo.
                    Select Case intIdDevice
                        Case 1, 5, 6 ' WUC131 / WT131 / WT120
                            ' A limit of 57600 inclusive: for example 57600 is added and 115200 is
                            ' skipped.
                            If rstBaudRate.Fields("Taxa").Value <= 57600 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        ' Two-port devices get every rate in both port combos.
                        Case 2, 26 ' WUC711
                            .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            cmbNovoBaudRateP2.Items.Add(rstBaudRate.Fields("Taxa").Value)
                        Case 4 ' WUC120
                            ' Only 4800, 9600 and 19200 are accepted; any other rate is dropped.
                            Select Case rstBaudRate.Fields("Taxa").Value
                                Case 4800
                                    .Items.Add(rstBaudRate.Fields("Taxa").Value)
                                Case 9600
                                    .Items.Add(rstBaudRate.Fields("Taxa").Value)
                                Case 19200
                                    .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End Select
                        Case 3 ' WUC101 / WUC101H
                        Case 10, 11, 12, 13, 14, 15 ' WUC546 / WUC911 / WUC821 / WUC721 / WUC511 / WUC211
                            ' Strictly above 4800: 4800 itself is excluded while 9600 is kept; the
                            ' same rule repeats for the following IDs.
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 19, 34 ' WBT306 / WBT306M
                            .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            cmbNovoBaudRateP2.Items.Add(rstBaudRate.Fields("Taxa").Value)
                        Case 22, 40 ' WUC111N / WT211
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 24, 25 ' WUC836 / WUC999
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 27 ' WUC864
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 30 ' WUC422
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 31 ' WUC007-G2
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                        Case 36, 37, 38, 39, 41, 42 ' WUC836D / WUC864 / WUC821-G2 / WUC021-G2 / WUC0XX-Gx
                            If rstBaudRate.Fields("Taxa").Value > 4800 Then
                                .Items.Add(rstBaudRate.Fields("Taxa").Value)
                            End If
                    End Select

                End With

                rstBaudRate.MoveNext()
            Loop
        End If

        ' The recordset is closed only after every row has been read.
        rstBaudRate.Close()

        ' Carrega a combo com os possíveis Paridade do WUC111
        strSQL = "SELECT * FROM Paridade ; "
        ' Parity rows come from the Paridade table, filtered per device ID like the baud rates.
        rstParEPa = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If rstParEPa.EOF = False Then
            Do While rstParEPa.EOF = False
                With cmbNovoParidadeP1
                    Select Case intIdDevice
                        Case 1, 5, 6 ' WUC131 / WT131 / WT120
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 2, 26 ' WUC711
                            cmbNovoParidadeP1.Items.Add(rstParEPa.Fields("Paridade").Value)
                            cmbNovoParidadeP2.Items.Add(rstParEPa.Fields("Paridade").Value)
                        ' ID 3 adds no parity entries.
                        Case 3 ' WUC101 / WUC101H
                        Case 4 ' WUC120
                            ' For ID 4 only the row whose Index is 2 is offered, and the combo is
                            ' disabled further down, so that single value is shown but cannot be
                            ' changed.
                            If rstParEPa.Fields("Index").Value = 2 Then
                                .Items.Add(rstParEPa.Fields("Paridade").Value)
                            End If
                        Case 10 ' WUC546
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 11 ' WUC911
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 12, 13, 14, 15 ' WUC821 / WUC721 / WUC511 / WUC211
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 19, 34 ' WBT306 / WBT306M
                            cmbNovoParidadeP1.Items.Add(rstParEPa.Fields("Paridade").Value)
                            cmbNovoParidadeP2.Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 22, 40 ' WUC111N / WT211
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 24, 25 ' WUC836 / WUC999
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 27 ' WUC864
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 30 ' WUC422
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 31 ' WUC007-G2
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                        Case 36, 37, 38, 39, 41, 42 ' WUC836D / WUC822-G2 / WUC0XX-Gx
                            .Items.Add(rstParEPa.Fields("Paridade").Value)
                    End Select

                End With

                rstParEPa.MoveNext()
            Loop
        End If

        rstParEPa.Close()

        ' Sets which parity combos the user may change; ID 3 and unlisted IDs keep their designer
        ' Enabled state.
        Select Case intIdDevice
            Case 1, 5, 6 ' WUC131 / WT131 / WT120
                cmbNovoParidadeP1.Enabled = True
            Case 2, 26 ' WUC711
                cmbNovoParidadeP1.Enabled = True
                cmbNovoParidadeP2.Enabled = True
            Case 3 ' WUC101 / WUC101H
            Case 4 ' WUC120
                ' Disabled because ID 4 offers only its one fixed parity.
                cmbNovoParidadeP1.Enabled = False
            Case 10 ' WUC546
                cmbNovoParidadeP1.Enabled = True
            Case 11 ' WUC911
                cmbNovoParidadeP1.Enabled = True
            Case 12, 13, 14, 15  'WUC821 / WUC721 / WUC511 / WUC211
                cmbNovoParidadeP1.Enabled = True
            Case 19, 34 ' WBT306 / WBT306M
                cmbNovoParidadeP1.Enabled = True
                cmbNovoParidadeP2.Enabled = True
            Case 22, 40 ' WUC111N / WT211
                cmbNovoParidadeP1.Enabled = True
            Case 24, 25 ' WUC836 / WUC999
                cmbNovoParidadeP1.Enabled = True
            Case 27 ' WUC864
                cmbNovoParidadeP1.Enabled = True
            Case 30 ' WUC422
                cmbNovoParidadeP1.Enabled = True
            Case 31 ' WUC007-G2
                cmbNovoParidadeP1.Enabled = True
            Case 36, 37, 38, 39, 41, 42 ' WUC836D / WUC864 / WUC821-G2 / WUC021-G2 / WUC0XX-Gx
                cmbNovoParidadeP1.Enabled = True
        End Select
    End Sub

End Class
