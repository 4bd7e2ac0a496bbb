Imports System.IO.Path
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml.Xsl

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods attach to this object's events with a Handles clause. Assigning a
    ''' different instance to the field moves those handlers to the new object, and assigning
    ''' Nothing detaches them.
    ''' </summary>
    Private WithEvents objLSWebBrowser As LSWebBrowser

    'params

    ''' <summary>
    ''' Like the other WithEvents controls, this field can be the target of Handles clauses.
    ''' Renaming it means renaming every Handles reference to it as well.
    ''' </summary>
    Friend WithEvents grpCategories As System.Windows.Forms.GroupBox
    Friend WithEvents radRates_LTL As System.Windows.Forms.RadioButton
    Friend WithEvents radPortsLL As System.Windows.Forms.RadioButton
    Friend WithEvents radSuppliersLL As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomersLL As System.Windows.Forms.RadioButton
    Friend WithEvents radDCsLL As System.Windows.Forms.RadioButton
    Friend WithEvents lblStep1 As System.Windows.Forms.Label
    Friend WithEvents lblStep2 As System.Windows.Forms.Label
    Friend WithEvents lblStep3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStep4 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListBox items are stored as Object and shown through their ToString result, so whatever
    ''' objects are added here decide what text appears.
    ''' </summary>
    Friend WithEvents errListBox As System.Windows.Forms.ListBox
    Friend WithEvents btnSMC3 As System.Windows.Forms.Button
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts as Nothing until code assigns it; VB's = comparison treats Nothing as equal to an
    ''' empty string, so tests such as radType = "" are true before any assignment.
    ''' </summary>
    Private radType As String

    ''' <summary>
    ''' Each Integer field here starts at zero when the form is created and keeps its value for the
    ''' form's lifetime, so a count that is not reset before reuse carries over. Under VB's default
    ''' overflow checking, an increment past Integer.MaxValue throws OverflowException rather than
    ''' wrapping.
    ''' </summary>
    Private maxCounter As Integer
    Private counter As Integer
    Private iCount As Integer
    Private intCommaCount As Integer
    Private intLineCount As Integer
    ''' <summary>
    ''' Despite its name, this is an Integer, not text, so it holds a number starting at zero.
    ''' </summary>
    Private errMessage As Integer
    Private maxCommaCount As Integer
    Private nullerrcount As Integer
    Private errMessage44 As Integer
    Private errMessage59 As Integer
    Private maxInputFieldCount As Integer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a ListBox: SelectedIndex is -1 when nothing is selected, so code that reads
    ''' SelectedItem must handle Nothing.
    ''' </summary>
    Friend WithEvents lbFormat As System.Windows.Forms.ListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gpboxData As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton's Checked property is a Boolean, and its CheckedChanged event fires both when
    ''' it is checked and when it is unchecked, so handlers run twice per switch between two
    ''' buttons.
    ''' </summary>
    Friend WithEvents rbtnImportCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbtnImportTab As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents rad31 As System.Windows.Forms.RadioButton

    Friend WithEvents radWhsesLL As System.Windows.Forms.RadioButton
    Friend WithEvents radFacilityMaster As System.Windows.Forms.RadioButton
    Friend WithEvents radXSLT As System.Windows.Forms.RadioButton
    Friend WithEvents RadUploadXSL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radGeocodes As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ProgressBar's Value must stay within Minimum and Maximum; setting it outside that range
    ''' throws ArgumentOutOfRangeException, so Maximum must be set before Value is advanced.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents grpDataErrors As System.Windows.Forms.GroupBox
    Friend WithEvents cbxWarningAlert As System.Windows.Forms.CheckBox
    Friend WithEvents lblAutoCorrect As System.Windows.Forms.Label
    Friend WithEvents cbxErrorCorrection As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox.Text is always a String, so any date typed here reaches code unparsed and must be
    ''' converted and checked before use.
    ''' </summary>
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txtBeginDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSMC3On As System.Windows.Forms.Button
    Friend WithEvents radStops As System.Windows.Forms.RadioButton
    Friend WithEvents radPCMiler As System.Windows.Forms.RadioButton
    Friend WithEvents radRates_nonLTL As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This second ProgressBar follows the same Minimum to Maximum range rule as ProgressBar1 and
    ''' keeps its own Value.
    ''' </summary>
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDataFile As System.Windows.Forms.Label
    Friend WithEvents lblProcessing As System.Windows.Forms.Label
    Friend WithEvents lblOpen As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents radVehicles As System.Windows.Forms.RadioButton
    Friend WithEvents radRenameFile As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbData As System.Windows.Forms.ListBox
    ''' <summary>
    ''' CheckBox.Checked is a Boolean, and CheckedChanged fires on every toggle, whether by the user
    ''' or by code.
    ''' </summary>
    Friend WithEvents cbxEditFormat As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents radCrossDocksLL As System.Windows.Forms.RadioButton
    Friend WithEvents radItemMaster As System.Windows.Forms.RadioButton
    Friend WithEvents rad80 As System.Windows.Forms.RadioButton
    Friend WithEvents lblViewCSVFile As System.Windows.Forms.Label
    Friend WithEvents radViewXMLFile As System.Windows.Forms.RadioButton
    Friend WithEvents rad90 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Like radType, this String is Nothing until assigned.
    ''' </summary>
    Private SiteCategory As String

    ''' <summary>
    ''' An IContainer field like this lets components added to it be disposed together with the
    ''' form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Button's Click event is raised on the UI thread, so handlers attached through Handles can
    ''' update these controls directly but block the form while they run.
    ''' </summary>
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
