''' <summary>
''' Help > About: the product, its version and description, copyright, trademark and company, as
''' Common keeps them. "|" in the drawn texts starts a new line.
''' </summary>
Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Menu = New MainMenu
            txtDescription.Text = Common.Description
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmAbout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Me.SuspendLayout()
            pnlBack.Location = New Point(CInt((Me.Width - gEarth.Width) / 2), 0)
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub pnlBack_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBack.Paint
        Dim lTop As Short
        Try
            SetBackGround(gEarth, e.Graphics)
            WriteString(Common.Product, New Font(ENGLISH_FONT, HEADER, FontStyle.Bold), pnlBack.Width, HEADER, e.Graphics)
            WriteString("Version " & Common.Version, New Font(ENGLISH_FONT, SUB_SUB_HEADER, FontStyle.Bold), pnlBack.Width, HEADER * 2 + 4, e.Graphics)
            ' Each WriteString returns the line under the text it drew, where the next one starts.
            lTop = WriteString(Common.Copyright, New Font(ENGLISH_FONT, NORMAL, FontStyle.Italic), pnlBack.Size, New Point(5, txtDescription.Bottom + 4), e.Graphics)
            lTop = WriteString(Common.TradeMark, New Font(ENGLISH_FONT, NORMAL, FontStyle.Italic), pnlBack.Size, New Point(5, lTop + 4), e.Graphics)
            WriteString(Common.Company, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), pnlBack.Size, New Point(5, lTop + 4), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
