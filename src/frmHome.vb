' A setup form that lets the user pick a country and then one of its cities from bound drop-down
' lists, restoring the last choice on load and saving it on close. Load binds the country list to
' CountryView, and each country change filters the "lkCity" table of CitySet, so both should be
' assigned before the form loads. Load and Closing read and write the same "Home" key. Activation
' centers the background panel and its Paint handler draws it, both from shared gEarth and
' gPnlsize values.
Partial Public Class frmHome

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Const DAYS_IN_WEEK As Int16 = 7
    Private Const WAIT As Int16 = 100

    Private gCity As DataSet
    Private gCountryDataView As DataView
    Private gCityDataView As DataView

    ReadOnly Property City() As String
        Get
            Return cmbCity.Text
        End Get

    End Property

    Property CountryView() As DataView
        Get
            Return gCountryDataView
        End Get
        Set(ByVal Value As DataView)
            gCountryDataView = Value
        End Set
    End Property

    Property CitySet() As DataSet
        Get
            Return gCity
        End Get
        Set(ByVal Value As DataSet)
            gCity = Value
        End Set
    End Property


    Private Sub InitControl()
        ' The two-argument GetManifestResourceStream looks up the icon name under the namespace of
        ' this form's type.
        Me.Icon = New System.Drawing.Icon(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType, "TalsaTor.ico"))

        Me.Text = "Setup"
        Me.Size = gPnlsize
        ' Centers the form on the primary screen; for a 1024-pixel-wide screen and a 240-pixel
        ' form, x = 512 - 120 = 392.
        Me.Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height / 2)

        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = True
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Menu = New System.Windows.Forms.MainMenu

        Me.pnlBack.Visible = True

        ' DropDownList lets the user choose only bound items, not type free text.
        cmbCountry.DropDownStyle = ComboBoxStyle.DropDownList
        cmbCity.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub SetSetupCombo()
        Me.cmbCountry.ValueMember = "Name"
        Me.cmbCountry.DisplayMember = "Name"
        ' Binding the data source selects its first row, which fires
        ' cmbCountry_SelectedIndexChanged and fills the city list.
        Me.cmbCountry.DataSource = Me.gCountryDataView

    End Sub

    Private Sub ClearSetupInfo()
        ' Index 0 requires each list to hold at least one item, or the assignment throws.
        Me.cmbCountry.SelectedIndex = 0
        Me.cmbCity.SelectedIndex = 0

    End Sub

    Private Sub frmHome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iAddress As Common.Address
        Dim iEx As Exception
        Dim iObj As Object
        Try
            Me.Visible = False
            InitControl()
            SetSetupCombo()
            iObj = DeserializeObject("Home", GetType(Common.Address))
            ' When nothing is stored under "Home", an empty Address is used instead.
            iAddress = If(iObj Is Nothing, New Common.Address(), CType(iObj, Common.Address))
            ' Or evaluates both sides, and City <> Nothing treats an empty string like Nothing, so
            ' this runs when a country is present or the city is non-empty.
            If Not iAddress.Country Is Nothing Or iAddress.City <> Nothing Then
                ' Country is set first so its change rebuilds the city list before the city text
                ' is applied.
                Me.cmbCountry.Text = iAddress.Country
                Me.cmbCity.Text = iAddress.City
            End If

            Me.Visible = True
        Catch iEx
            MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmHome_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Try
                Me.SuspendLayout()
                ' Centers the panel over the image horizontally; a 240-wide form and a 200-wide
                ' image give x = 20.
                Me.pnlBack.Location = New Point((Me.Width - gEarth.Width) / 2, 0)
                Me.ResumeLayout()
            Catch iEx As Exception
                MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        Catch iEx As Exception
            MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmHome_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Dim iAddress As Common.Address
            ' The current combo texts are saved under the key Load reads, so the next open
            ' restores them.
            iAddress.City = Me.cmbCity.Text
            iAddress.Country = Me.cmbCountry.Text
            SerializeObject("Home", iAddress, GetType(Common.Address))
        Catch iEx As Exception
            MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub pnlBack_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBack.Paint
        Try
            SetBackGround(gEarth, gPnlsize, e.Graphics)
        Catch iEx As Exception
            MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        Dim iEx As Exception
        Try
            ' Doubling apostrophes keeps the filter literal valid, so "Cote d'Ivoire" becomes
            ' CountryName='Cote d''Ivoire'. A null SelectedValue converts to an empty string,
            ' which matches no rows.
            gCityDataView = New DataView(gCity.Tables("lkCity"), "CountryName='" & Convert.ToString(cmbCountry.SelectedValue).Replace("'", "''") & "'", "Name", DataViewRowState.CurrentRows)
            Me.cmbCity.ValueMember = "Name"
            Me.cmbCity.DisplayMember = "Name"
            ' Rebinding replaces the previous city list and its selection.
            Me.cmbCity.DataSource = Me.gCityDataView
        Catch iEx
            MessageBox.Show(iEx.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
