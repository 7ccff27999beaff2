' Shows travel reference details for a chosen country and city: flag, full name, currency,
' language, emergency numbers, plug and outlet pictures, driving side, voltage, frequency and
' modem adaptor. The caller must set CountryView, CitySet and HomeLocation before the form loads,
' because Load binds the country combo to that view and falls back to the home location. Picking a
' country rebuilds a filtered city view from the "lkCity" table and fills the detail fields from
' the country row. The link button opens frmCity for the chosen city. The last country and city
' are saved on closing and restored on load, keyed by the form's caption.
Imports System.ComponentModel
Public Class frmWorldDiary

    ''' <summary>
    ''' The pair that is persisted between sessions, serialized under the form's caption.
    ''' </summary>
    Public Structure WorldDiary
        Public Country As String
        Public City As String
    End Structure

    Private gCountryDataView As DataView
    ''' <summary>
    ''' Rebuilt on every country change. btnLink_Click looks cities up in it, so it always reflects
    ''' the current country.
    ''' </summary>
    Private gCityDataView As DataView
    Private gCity As DataSet
    Dim gHomeLocation As PocketPCLibrary.GEOCalculator.Location
    ''' <summary>
    ''' The pair restored at load, kept so Closing can skip writing when nothing changed.
    ''' </summary>
    Private gPreserve As WorldDiary

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

  ''' <summary>
  ''' Find in cmbCountry_SelectedIndexChanged matches SelectedValue, the Name column, against this
  ''' view's sort key, so the supplied view needs a Sort on Name.
  ''' </summary>
  Public Property CountryView() As DataView
        Get
            Return gCountryDataView
        End Get
        Set(ByVal value As DataView)
            gCountryDataView = value
        End Set
    End Property
    ''' <summary>
    ''' Must contain an "lkCity" table with CountryName, Name, AirportCode, DialPrefix and AreaCode
    ''' columns.
    ''' </summary>
    Public Property CitySet() As DataSet
        Get
            Return gCity
        End Get
        Set(ByVal value As DataSet)
            gCity = value
        End Set
    End Property
    Public Property HomeLocation() As PocketPCLibrary.GEOCalculator.Location
        Get
            Return gHomeLocation
        End Get
        Set(ByVal value As PocketPCLibrary.GEOCalculator.Location)
            gHomeLocation = value
        End Set
    End Property

    Private Sub frmWorldDiary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Me.SuspendLayout()
            ' Centres the panel horizontally on gEarth's width. For example, a 240 form width and
            ' a 200 image width give x = 20. The Double from / is converted implicitly to an
            ' integer coordinate.
            pnlBack.Location = New System.Drawing.Point((Me.Width - gEarth.Width) / 2, 0)

            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmWorldDiary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Menu = New MainMenu
            pcbFlag.BackColor = Color.White
            ' Plug and outlet pictures stay hidden until a country row supplies codes for them.
            pcbPlug1.Visible = False
            pcbPlug2.Visible = False
            pcbPlug3.Visible = False
            pcbPlug4.Visible = False
            pcbOutlet1.Visible = False
            pcbOutlet2.Visible = False
            pcbOutlet3.Visible = False
            pcbOutlet4.Visible = False
            pcbOutlet5.Visible = False

            cmbCountry.ValueMember = "Name"
            cmbCountry.DisplayMember = "Name"
            ' DataSource is set after ValueMember and DisplayMember, so the first selection it
            ' raises already yields Name values to cmbCountry_SelectedIndexChanged.
            cmbCountry.DataSource = gCountryDataView
            gPreserve = DeserializeObject(Me.Text, GetType(WorldDiary))
            ' A VB string compares equal to Nothing when it is empty too. So a missing or blank
            ' saved country or city falls back to the home location's Region and Name.
            If gPreserve.Country = Nothing Or gPreserve.City = Nothing Then
                ' The country is set before the city so that its selection change rebinds the city
                ' list before the city text is applied.
                cmbCountry.Text = gHomeLocation.Region
                cmbCity.Text = gHomeLocation.Name
            Else
                cmbCountry.Text = gPreserve.Country
                cmbCity.Text = gPreserve.City
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmWorldDiary_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Dim Diary As WorldDiary
            Diary.Country = cmbCountry.Text
            Diary.City = cmbCity.Text
            ' Equals on this structure compares the two field values. The pair is written only
            ' when the selection differs from what was restored.
            If Not Diary.Equals(gPreserve) Then
                SerializeObject(Me.Text, Diary, GetType(WorldDiary))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pnlBack_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBack.Paint
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        Try

            ' Single quotes are doubled so the filter expression stays valid, turning O'X into
            ' O''X. Only current rows for that country are kept, sorted by Name, which is also the
            ' key btnLink_Click searches on.
            gCityDataView = New DataView(gCity.Tables("lkCity"), "CountryName='" & Replace(CStr(cmbCountry.SelectedValue), "'", "''") & "'", "Name", DataViewRowState.CurrentRows)
            cmbCity.ValueMember = "Name"
            cmbCity.DisplayMember = "Name"
            cmbCity.DataSource = gCityDataView
            ' Find returns -1 when the name is absent, and all detail filling is then skipped.
            Dim i As Object = gCountryDataView.Find(cmbCountry.SelectedValue)
            If i >= 0 Then
                Dim Country As String = gCountryDataView(i)("Name")
                ' The flag resource name is the part of Name before the first comma, trimmed. "X,
                ' Y" loads "X.gif" from the resources scoped to this form's namespace. If it is
                ' missing, the Bitmap constructor throws and the Catch resets the country.
                Country = Country.Split(",")(0).ToString.Trim
                lblFullName.Text = IIf(Not IsDBNull(gCountryDataView(i)("FullName")), gCountryDataView(i)("FullName"), "Not known.")
                pcbFlag.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), Country & ".gif"))
                txtCurrency.Text = IIf(Not IsDBNull(gCountryDataView(i)("Currency")), gCountryDataView(i)("Currency"), "Not known.")
                Dim Rate As Double = IIf(Not IsDBNull(gCountryDataView(i)("Rate")), gCountryDataView(i)("Rate"), -1)
                txtLanguage.Text = IIf(Not IsDBNull(gCountryDataView(i)("Language")), gCountryDataView(i)("Language"), "Not known.")
                ' Expected as ambulance|fire|police. A null value yields the single element "Not
                ' known.", which goes into all three boxes.
                Dim sEmergency() As String = CStr(IIf(Not IsDBNull(gCountryDataView(i)("EmergencyNumbers")), gCountryDataView(i)("EmergencyNumbers"), "Not known.")).Split("|")
                txtAmbulance.Text = ""
                txtFire.Text = ""
                txtPolice.Text = ""
                If sEmergency.Length > 1 Then
                    txtAmbulance.Text = IIf(sEmergency(0) <> "", sEmergency(0), "Not known.")
                    txtFire.Text = IIf(sEmergency(1) <> "", sEmergency(1), "Not known.")
                    txtPolice.Text = IIf(sEmergency(2) <> "", sEmergency(2), "Not known.")
                Else
                    txtAmbulance.Text = sEmergency(0)
                    txtFire.Text = sEmergency(0)
                    txtPolice.Text = sEmergency(0)
                End If

                ' Expected as driving|plugs|outlets|voltage|frequency|modem, with plugs and
                ' outlets as comma lists. A null value becomes "NK", which fills the four text
                ' fields.
                Dim sOtherInfo() As String = CStr(IIf(Not IsDBNull(gCountryDataView(i)("OtherInfo")), gCountryDataView(i)("OtherInfo"), "NK")).Split("|")
                ' Reset first so pictures and values from the previously selected country do not
                ' linger.
                pcbPlug1.Visible = False
                pcbPlug2.Visible = False
                pcbPlug3.Visible = False
                pcbPlug4.Visible = False
                pcbOutlet1.Visible = False
                pcbOutlet2.Visible = False
                pcbOutlet3.Visible = False
                pcbOutlet4.Visible = False
                pcbOutlet5.Visible = False
                txtVoltage.Text = ""
                txtFreq_Hz.Text = ""
                txtModem_Adaptor.Text = ""
                If sOtherInfo.Length > 1 Then
                    If sOtherInfo(1) <> "" Then
                        Dim sPlug() As String = sOtherInfo(1).Split(",")
                        ' Up to four plug codes get pictures; the Select Case ignores any beyond
                        ' that. "A, C" loads Plug_A.gif and Plug_C.gif after trimming.
                        For j As Integer = 0 To sPlug.Length - 1
                            Select Case j
                                Case 0
                                    pcbPlug1.Visible = True
                                    pcbPlug1.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Plug_" & sPlug(j).Trim & ".gif"))

                                Case 1
                                    pcbPlug2.Visible = True
                                    pcbPlug2.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Plug_" & sPlug(j).Trim & ".gif"))
                                Case 2
                                    pcbPlug3.Visible = True
                                    pcbPlug3.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Plug_" & sPlug(j).Trim & ".gif"))
                                Case 3
                                    pcbPlug4.Visible = True
                                    pcbPlug4.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Plug_" & sPlug(j).Trim & ".gif"))
                            End Select
                        Next
                    End If
                    If sOtherInfo(2) <> "" Then
                        Dim sOutlet() As String = sOtherInfo(2).Split(",")
                        ' The same scheme for outlets, with up to five pictures named
                        ' Outlets_<code>.gif.
                        For j As Integer = 0 To sOutlet.Length - 1
                            Select Case j
                                Case 0
                                    pcbOutlet1.Visible = True
                                    pcbOutlet1.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Outlets_" & sOutlet(j).Trim & ".gif"))

                                Case 1
                                    pcbOutlet2.Visible = True
                                    pcbOutlet2.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Outlets_" & sOutlet(j).Trim & ".gif"))
                                Case 2
                                    pcbOutlet3.Visible = True
                                    pcbOutlet3.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Outlets_" & sOutlet(j).Trim & ".gif"))
                                Case 3
                                    pcbOutlet4.Visible = True
                                    pcbOutlet4.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Outlets_" & sOutlet(j).Trim & ".gif"))
                                Case 4
                                    pcbOutlet5.Visible = True
                                    pcbOutlet5.Image = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), "Outlets_" & sOutlet(j).Trim & ".gif"))
                            End Select
                        Next

                    End If
                    ' Only "R" gives Right. Any other value, including an empty one, shows Left.
                    txtDriving.Text = IIf(sOtherInfo(0) = "R", "Right", "Left").ToString
                    ' Empty fields show "NK" rather than a blank box.
                    txtVoltage.Text = IIf(sOtherInfo(3) <> "", sOtherInfo(3), "NK").ToString
                    txtFreq_Hz.Text = IIf(sOtherInfo(4) <> "", sOtherInfo(4), "NK").ToString
                    txtModem_Adaptor.Text = IIf(sOtherInfo(5) <> "", sOtherInfo(5), "NK").ToString


                Else
                    ' The single-field case, normally the "NK" placeholder, is copied to every
                    ' text field.
                    txtDriving.Text = sOtherInfo(0)
                    txtVoltage.Text = sOtherInfo(0)
                    txtFreq_Hz.Text = sOtherInfo(0)
                    txtModem_Adaptor.Text = sOtherInfo(0)
                End If

            End If
        Catch ex As Exception
            ' Any failure selects the first country. If the index actually changes, this handler
            ' runs again for that country.
            cmbCountry.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLink.Click
        Try
            ' Any exception raised here is handled by the Catch below, which selects the first
            ' city before reporting it.
            ApplyTrialLimitation(gHomeLocation.Name, cmbCity.Text, cmbCity.SelectedIndex, "Trial version only allow you to select first three cities.")
            ' Searches the Name-sorted city view, so the result is a row index or -1 when the city
            ' is not found.
            Dim lCityIndex As Int16 = gCityDataView.Find(cmbCity.SelectedValue)
            If lCityIndex >= 0 Then
                Dim frm As New frmCity
                frm.Text = "City Info"
                frm.CityLocation = TimeCalculator.GetLocation(gCountryDataView, gCityDataView, gCityDataView(lCityIndex)("Name"), Now)
                frm.AirportCode = gCityDataView(lCityIndex)("AirportCode")
                ' Builds "DialPrefix-AreaCode". A prefix of 44 with a null area code gives "44-X".
                frm.PhoneCode = gCityDataView(lCityIndex)("DialPrefix") & "-" & IIf(Not IsDBNull(gCityDataView(lCityIndex)("AreaCode")), gCityDataView(lCityIndex)("AreaCode"), "X")
                frm.HomeLocation = gHomeLocation
                ' The caption is parked in Tag and cleared while the dialog is open. It is
                ' restored afterwards because Closing also uses Me.Text as the key for saving the
                ' selection.
                Me.Tag = Me.Text
                Me.Text = ""
                frm.ShowDialog()
                Me.Text = Me.Tag.ToString
                ' ShowDialog does not dispose the form it shows, so it is released here.
                frm.Dispose()
            Else
                Throw New Exception("City information not found...")
            End If
        Catch ex As Exception
            ' On any failure the first city in the current list is selected before the message is
            ' shown.
            cmbCity.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
