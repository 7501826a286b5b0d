''' <summary>
''' Shows up to three contour slots for one product item, each passed in as a pipe-delimited string
''' whose first three fields are code, description and department. PreparaEspacio stores the
''' caller's item, place, account and quantity and fills the slot labels before the form is shown;
''' Load then sets the title and loads each slot's picture. Clicking a filled slot's picture opens
''' ContornosI so the user can swap that slot's contour. On exit the previous contours are returned
''' through devolvercont, the current ones are applied through AplicarCont, and all three are
''' recorded with IncluirContornoItem. The ctpp fields carry each slot's string across these steps,
''' and an empty string marks an unused slot.
''' </summary>
Public Class ContPro
    ''' <summary>
    ''' Slot strings for slots 1 to 3, set from the caller, rebuilt in LlenarContornos and rebuilt
    ''' again on exit before being recorded.
    ''' </summary>
    Dim ctpp1 As String = ""
    Dim ctpp2 As String = ""
    Dim ctpp3 As String = ""
    Dim ItemsigAfected As String
    Dim ntipePlace As Byte = 0
    Dim NroPlace As Integer = 0
    Dim NroCuenta As Integer = 0
    Dim NQty As Double = 0.0
    ''' <summary>
    ''' Call this before showing the form, because the Load handler reads the labels filled here.
    ''' For example, "A12|Lace|Trim" puts A12, Lace and Trim into lblcod1, lbldescribe1 and
    ''' lbldepart1. A string with a non-empty code needs at least three fields.
    ''' </summary>
    Friend Sub PreparaEspacio(ByVal ItemAfected As String, ntipeByte As Byte, ByVal nrocuentaInt As Integer, _
                       ByVal nroPlaceINt As Integer, ByVal NqtyDbl As Double, ByVal contx1 As String, ByVal contx2 As String, _
                       ByVal contx3 As String)
        ItemsigAfected = ItemAfected
        ntipePlace = ntipeByte
        NroPlace = nroPlaceINt
        NroCuenta = nrocuentaInt
        NQty = NqtyDbl

        ' Every group starts disabled with a blank code, so a slot with empty input stays inactive
        ' and is skipped later.
        gCont1.Enabled = False
        gCont2.Enabled = False
        gCont3.Enabled = False
        lblcod1.Text = ""
        lblcod2.Text = ""
        lblcod3.Text = ""
        ctpp1 = contx1
        ctpp2 = contx2
        ctpp3 = contx3

        If contx1 <> "" Then
            gCont1.Enabled = True
            Dim arraytemp() As String = contx1.Split("|")
            ' A string that starts with an empty code enables its group but leaves the code blank,
            ' so that slot is treated as empty afterwards.
            If arraytemp(0) <> "" Then
                lblcod1.Text = arraytemp(0)
                lbldescribe1.Text = arraytemp(1)
                lbldepart1.Text = arraytemp(2)
            End If
        End If
        If contx2 <> "" Then
            gCont2.Enabled = True
            Dim arraytemp() As String = contx2.Split("|")
            If arraytemp(0) <> "" Then
                lblcod2.Text = arraytemp(0)
                lbldescribe2.Text = arraytemp(1)
                lbldepart2.Text = arraytemp(2)
            End If
        End If
        If contx3 <> "" Then
            gCont3.Enabled = True
            Dim arraytemp() As String = contx3.Split("|")
            If arraytemp(0) <> "" Then
                lblcod3.Text = arraytemp(0)
                lbldescribe3.Text = arraytemp(1)
                lbldepart3.Text = arraytemp(2)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: previous contours go back first with NQty, and only then are the current
    ''' ones applied. A slot's stored string is cleared only when devolvercont returns True.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        If ctpp1 <> "" Then
            If devolvercont(ctpp1, NQty) = True Then
                ctpp1 = ""
            End If
        End If
        If ctpp2 <> "" Then
            If devolvercont(ctpp2, NQty) = True Then
                ctpp2 = ""
            End If
        End If
        If ctpp3 <> "" Then
            If devolvercont(ctpp3, NQty) = True Then
                ctpp3 = ""
            End If
        End If
        'aplica contornos
        If lblcod1.Text <> "" Then
            Dim sgpsRay(5) As String
            ' The code is looked up again, and the first two fields of the result are placed after
            ' it. For example, code A12 with lookup "Lace|Trim" yields "A12|Lace|Trim||".
            sgpsRay = Split(TraerComTorno(lblcod1.Text), "|")

            ctpp1 = lblcod1.Text + "|" + sgpsRay(0) + "|" + sgpsRay(1) + "|" + "|"
            AplicarCont(ctpp1, Label33.Tag)
        End If
        If lblcod2.Text <> "" Then
            Dim sgpsRay(5) As String
            sgpsRay = Split(TraerComTorno(lblcod2.Text), "|")

            ctpp2 = lblcod2.Text + "|" + sgpsRay(0) + "|" + sgpsRay(1) + "|" + "|"
            AplicarCont(ctpp2, Label33.Tag)
        End If
        If lblcod3.Text <> "" Then
            Dim sgpsRay(5) As String
            sgpsRay = Split(TraerComTorno(lblcod3.Text), "|")

            ctpp3 = lblcod3.Text + "|" + sgpsRay(0) + "|" + sgpsRay(1) + "|" + "|"
            AplicarCont(ctpp3, Label33.Tag)
        End If
        ' A slot whose label is empty and whose return failed still passes its original string
        ' here.
        IncluirContornoItem(ItemsigAfected, ctpp1, ctpp2, ctpp3, NroPlace, ntipePlace, NroCuenta)
        ' Dispose raises ContPro_Disposed, which releases the slot images.
        Close()
        Dispose()
    End Sub
    Private Sub backprote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label33.Text = "Contornos en Producto"
        Label33.BackColor = MyColorDordaBex
        LlenarContornos()
    End Sub
    ''' <summary>
    ''' Each image is named by the slot code with a .jpg extension and is looked up in the Data
    ''' folder under RutaMain plus EmpFolder.
    ''' </summary>
    Sub LlenarContornos()

        If lblcod1.Text <> "" Then
            pbc1.Image = Nothing
            pbc1.Image = Returnimage(lblcod1.Text, RutaMain.ToString + EmpFolder + "Data\", ".jpg")
            ctpp1 = If(lblcod1.Text + "|" + lbldescribe1.Text + "|" + lbldepart1.Text + "|" + "|", "")
        Else
            pbc1.Image = Nothing
        End If
        If lblcod2.Text <> "" Then
            pbc2.Image = Nothing
            pbc2.Image = Returnimage(lblcod2.Text, RutaMain.ToString + EmpFolder + "Data\", ".jpg")
            ctpp2 = If(lblcod2.Text + "|" + lbldescribe2.Text + "|" + lbldepart2.Text + "|" + "|", "")
        Else
            pbc2.Image = Nothing
        End If
        If lblcod3.Text <> "" Then
            pbc3.Image = Nothing
            pbc3.Image = Returnimage(lblcod3.Text, RutaMain.ToString + EmpFolder + "Data\", ".jpg")
            ctpp3 = If(lblcod3.Text + "|" + lbldescribe3.Text + "|" + lbldepart3.Text + "|" + "|", "")
        Else
            pbc3.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' ContornosI hands back its choice through the shared DFactureAnswerSTR, which is cleared
    ''' after reading so a later call does not pick up the same answer. Callers pass the description
    ''' label as txtTarget1 and the department label as txtTarget2. The answer's second field
    ''' therefore goes to the department label and its third field to the description label.
    ''' </summary>
    Sub AsignarContorno(ByVal pbTarget As PictureBox, ByVal txtTarget As Label, ByVal txtTarget1 As Label, ByVal txtTarget2 As Label)
        ContornosI.PreparaEntorno(0)
        ContornosI.ShowDialog()
        If DFactureAnswerSTR IsNot Nothing AndAlso DFactureAnswerSTR.ToString <> "" Then
            Dim estring As String = DFactureAnswerSTR.ToString
            Dim array() As String = estring.Split("|")
            DFactureAnswerSTR.Clear()
            If array.Length > 0 Then
                txtTarget.Text = array(0)
                txtTarget2.Text = array(1)
                txtTarget1.Text = array(2)
                ' The old image is detached before it is disposed, so the picture box never points
                ' at a disposed image.
                Dim oldImage As Image = pbTarget.Image
                pbTarget.Image = Nothing
                If oldImage IsNot Nothing Then
                    oldImage.Dispose()
                End If
                pbTarget.BackColor = Color.Gray
                If array.Length > 1 Then
                    ' The fourth field is an image path. If the file is missing or fails to load,
                    ' the slot is left blank on a gray background.
                    Dim Path As String = array(3)
                    Try
                        If My.Computer.FileSystem.FileExists(Path) Then
                            pbTarget.Image = Image.FromFile(Path)
                        End If
                    Catch ex As Exception
                        pbTarget.BackColor = Color.Gray
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub pbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbc1.Click
        ' Only a slot that already has a code can be reassigned.
        If lblcod1.Text <> "" Then
            AsignarContorno(pbc1, lblcod1, lbldescribe1, lbldepart1)
        End If

    End Sub

    Private Sub pbc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbc2.Click
        If lblcod2.Text <> "" Then
            AsignarContorno(pbc2, lblcod2, lbldescribe2, lbldepart2)
        End If
    End Sub

    Private Sub pbc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbc3.Click
        If lblcod3.Text <> "" Then
            AsignarContorno(pbc3, lblcod3, lbldescribe3, lbldepart3)
        End If
    End Sub

    Private Sub ContPro_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Images loaded from files are disposed here along with the form.
        For Each pb As PictureBox In New PictureBox() {pbc1, pbc2, pbc3}
            Dim oldImage As Image = pb.Image
            pb.Image = Nothing
            If oldImage IsNot Nothing Then
                oldImage.Dispose()
            End If
        Next
    End Sub
End Class
