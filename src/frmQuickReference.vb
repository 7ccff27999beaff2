''' <summary>
''' Shows a help browser made of a tree of topic names and a text box that displays the help text
''' for the selected node. On load and on every activation, both controls are placed at the same
''' horizontally centred position using the width and height held in gPnlsize. Selecting a node
''' builds the text from a fixed set of cases keyed by the node's lower-cased label, then switches
''' the tab control to its second page. Each event handler catches any exception and shows its
''' message in an error box titled with the form's caption.
''' </summary>
Public Class frmQuickReference

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds the form's controls through InitializeComponent; the tree, text box and tab control
    ''' used by the handlers below exist only after that call, so any added setup must come after
    ''' it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Sizes and places the tree and the text box from gPnlsize; it is called on every load and
    ''' activation, so the layout always follows the current form width.
    ''' </summary>
    Private Sub InitPanel()
        Dim X As Integer
        Dim Y As Integer

        ' Centres the panel as half the form width minus half the panel width, rounding the Double
        ' result into the Integer. For example, form width 240 and panel width 231 give 120 -
        ' 115.5 = 4.5, which rounds to 4 because even values are chosen at .5. A panel wider than
        ' the form gives a negative X, which pushes the left edge off the form.
        X = (Me.Width / 2) - (gPnlsize.Width / 2)
        Y = 0

        ' Both controls get the same origin and width; the text box is made 50 pixels shorter than
        ' the tree.
        tvQuickRefernce.Bounds = New System.Drawing.Rectangle(X, Y, gPnlsize.Width, gPnlsize.Height)
        txtQuickReference.Bounds = New System.Drawing.Rectangle(X, Y, gPnlsize.Width, gPnlsize.Height - 50)
    End Sub

    ''' <summary>
    ''' Rebuilds the help text each time the tree's selection changes, using only the selected
    ''' node's label.
    ''' </summary>
    Private Sub tvQuickRefernce_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvQuickRefernce.AfterSelect
        Try
            ' Starts every topic with the node's label in upper case as a heading; cases that
            ' append with += keep this heading, while cases that assign with = throw it away.
            txtQuickReference.Text = e.Node.Text.ToUpper & ControlChars.NewLine
            ' Lower-casing makes the match case-insensitive, so "World Clock" matches "world
            ' clock". A label with no case here leaves only the heading in the box.
            Select Case e.Node.Text.ToLower
                Case "setup"
                    ' Group entries show a fixed notice pointing to their child items instead of
                    ' topic text; because the text is reassigned, the upper-case heading is lost.
                    txtQuickReference.Text = "Empty Index Entry" & ControlChars.NewLine & "The index entry you selected has no target topics associated with it." & ControlChars.NewLine & _
                    "For help on this entry, please choose one of this entry's child items."

                Case "home"
                    ' Longer topics indent each paragraph with five spaces and end all but the
                    ' last paragraph with ControlChars.NewLine.
                    txtQuickReference.Text += Space(5) & "Home setting is required to use functionalities such as Time Converter, Time Teller, and World Clock etc. It provides base to calculate different values used in these functionality." & _
                    ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To set home select Country from Country combo box and City/Area from City/Area combo box. Home setting can be changed at any time and change will be applied immediately."
                Case "customize"
                    ' Same notice as the setup entry, again replacing the heading.
                    txtQuickReference.Text = "Empty Index Entry" & ControlChars.NewLine & "The index entry you selected has no target topics associated with it." & ControlChars.NewLine & _
                    "For help on this entry, please choose one of this entry's child items."
                Case "country"
                    txtQuickReference.Text += Space(5) & "Through Country form you can maintain the country information such as exchange rates that will be used in Unit Converter functionality to convert value from specific currency to USD and from USD to specific currency (only those countries will be appeared in the combo box in which rate has been set), and start and end of daylight saving time (DST) date/time (if observed by selected country), that will be used to apply DST automatically when converting date/time from home to specific City/Area date/time or from specific City/Area to home." & _
                             ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To Update Country select the Country from combo box, as the Country selected all editable information will be appeared on the form, make changes and tap 'Save' button."
                Case "city"
                    txtQuickReference.Text += Space(5) & "Add new City/Area or update existing one through City/Area form. City/Area added or updated will be appeared right away." & _
                        ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To add new City/Area put name, Country, latitude, longitude and time zone of the City/Area, these information is required to calculate different values used in functionality such as Time Converter, Time Teller, and World Clock etc. After putting this information click 'Save' button." & _
                        ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To Update City/Area select the Name of City/Area from the combo box, as City/Area selected all information will be appeared on the form, make changes and tap 'Save' button." & _
                    ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To Delete City/Area select the Name of City/Area from the combo box, as City/Area selected all information will be appeared on the form, tap 'Delete' button."
                Case "exit"
                    txtQuickReference.Text += Space(5) & "You can terminate the application by tapping the 'Exit' from menu; this will end the application and released all resources. If you exit from the application notification will also be stopped with it."
                Case "menu"
                    ' Same notice as the setup entry, again replacing the heading.
                    txtQuickReference.Text = "Empty Index Entry" & ControlChars.NewLine & "The index entry you selected has no target topics associated with it." & ControlChars.NewLine & _
                    "For help on this entry, please choose one of this entry's child items."
                Case "notify me"
                    txtQuickReference.Text += Space(5) & "You can set daily (all or specific day(s) of week), yearly and one time notification." & _
                        ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To Set new notification enter occasion, select type (Daily/Yearly/One Time), select days if notification type is daily, enter time and date, enter description that will be appeared when notification fired, you can also activate or inactivate the notification by Active check box. After entering all information tap 'Save' button." & _
                        ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To update notification select the occasion, all information will be appeared on the form, make changes and tap 'Save' button." & _
                        ControlChars.NewLine
                    ' This last paragraph keeps its trailing line break, so the text for this
                    ' topic ends on an empty line.
                    txtQuickReference.Text += Space(5) & "To delete notification select the occasion, all information will be appeared on the form, then tap 'Delete' button." & _
                        ControlChars.NewLine
                Case "next notification"
                    ' Short topics are appended without the five-space indent, so they sit flush
                    ' against the left edge under the heading.
                    txtQuickReference.Text += "Get next available notification for current day."
                Case "world clock"
                    txtQuickReference.Text += "Through would clock you can get date/time of four City/Area at once. You can also set notification on all four clocks for all or specific day(s) of week."

                Case "world diary"
                    txtQuickReference.Text += "Provide number of information of selected Country such as Flag, long name, capital and main city, languages, currency and may more other traveling information."

                Case "stop watch"
                    txtQuickReference.Text += "Through Stop Watch you can measure any event up to 1/10th of second."

                Case "date book"
                    txtQuickReference.Text += "Get calendar of year range from ‘1/1/1753’ to ‘12/31/9998’ date. To jump between years tap year (e.g. '2006') appeared on top of calendar, up down control will be appeared through which you can jump between years. To jump between specific months tap on month name (e.g. February) appeared on top of calendar, list of all months will appeared, select the month from that list."
                Case "time converter"
                    txtQuickReference.Text += Space(5) & "Convert time from/to home to/from specific City/Area listed in the combo box. Date/Time will be converted with reference of home setting and will be automatically adjust if daylight saving is observed."
                Case "unit converter"
                    txtQuickReference.Text += Space(5) & "You can use unit converter to do following conversion:" & _
                        ControlChars.NewLine
                    ' Each numbered item ends with its own line break, so the closing paragraph
                    ' starts on a fresh line.
                    txtQuickReference.Text += Space(5) & "1.) Convert from specific currency to US dollar" & ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "2.) Convert from US dollar to specific currency" & ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "3.) Convert from U.S Customary Unit to Metric Unit" & ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "4.) Convert from Metric Unit to U.S Customary Unit" & ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "5.) Convert temperature from/to Fahrenheit to/from Celsius" & ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "To do conversion select the convert radial button, Convert to combo box will be populated with appropriate conversion list e.g. if you chose conversion of currency from US dollar to specific country then combo box will be filled with countries that have exchange rate (only those countries will be appeared in the combo box in which rate has been set), select the country and enter the value, converted value will be appeared next text box."
                Case "direction teller"
                    txtQuickReference.Text += "Get direction and distance from one City/Area to other City/Area."
                Case "time teller"
                    txtQuickReference.Text += "Get current time, sun rise/set, mid day morning/evening twilight and day hours of any City/Area listed in the combo box. Date/Time will be calculated with reference of home setting and will be automatically adjust if daylight saving is observed."
                Case "help"
                    ' Same notice as the setup entry, again replacing the heading.
                    txtQuickReference.Text = "Empty Index Entry" & ControlChars.NewLine & "The index entry you selected has no target topics associated with it." & ControlChars.NewLine & _
                    "For help on this entry, please choose one of this entry's child items."
                Case "quick reference"
                    txtQuickReference.Text += Space(5) & "Provide quick help to understand different functionalities provided by the application"
                Case "about"
                    txtQuickReference.Text += Space(5) & "Thank you for using TalsaTor. The Conversion of time between two time zones and determination of Sun Rise/Set, Mid Day, Morning/Evening Twilight and Day hours times and direction between two City/Area is a difficult and lengthy process. we try our best to calculate these information as precise as possible, all calculations are done on the basis of Country and City/Area data that can be modified through Country or City/Area forms." & _
                        ControlChars.NewLine
                    txtQuickReference.Text += Space(5) & "We appreciate your comments and suggestion to make this application accurate and user friendly, For any question or sugestion please feel free to contact us at: comments@support.example."
            End Select
            ' Switches to the second tab page after every selection, including labels that no case
            ' matched. If the tab control has fewer than two pages, this throws and the catch
            ' below reports it, but any text already written stays in the box.
            tabQuickReferance.SelectedIndex = 1
        Catch ex As Exception
            ' Shows the exception message with the form's caption as the title instead of letting
            ' the error escape the event handler.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form the first time it is shown: it lays out the controls, colours the tree and
    ''' opens its top level.
    ''' </summary>
    Private Sub frmQuickReference_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Layout runs before the tree is touched, so the controls are positioned even if a
            ' later step fails.
            InitPanel()
            tvQuickRefernce.ForeColor = Color.Navy
            ' Expands the first two root nodes; the tree needs at least two root nodes, otherwise
            ' the index throws and the catch shows the message. Because the tree's colour is set
            ' before this, it is already applied when that happens.
            tvQuickRefernce.Nodes(0).Expand()
            tvQuickRefernce.Nodes(1).Expand()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Runs every time the form becomes active again, not only on the first showing.
    ''' </summary>
    Private Sub frmQuickReference_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Recomputes the layout on each activation, so a change in form width or in gPnlsize
            ' since the form was last active is picked up.
            InitPanel()
        Catch ex As Exception
            ' Layout failures here are reported the same way as in the load handler, and the form
            ' stays open.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
