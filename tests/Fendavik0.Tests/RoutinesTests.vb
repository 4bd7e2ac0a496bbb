Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Routines of the main window and of GeneralFunctions: the warehouse cost, the user name and
''' licence tests of the login, and the model parameters kept between sessions.
''' </summary>
<TestFixture>
Public Class RoutinesTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-routines-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub TearDown()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub WhsCost_SizeFromQuantityAndFactor_TimesRatePlusFixed()
        ' 100 units with size factor 1.5 are 150 size units; at 2 each plus 10 fixed: 310.
        Assert.That(CallModule("WhsCost", 1, "100", "0", "2", 1.5D, 32, "10"), [Is].EqualTo(310.0))
    End Sub

    <Test>
    Public Sub WhsCost_PositivePrdtIsTheSize_RateRowsCostNothing()
        Assert.That(CallModule("WhsCost", 2, "100", "40", "2", 1.5D, 116, "0"), [Is].EqualTo(80.0))
        Assert.That(CallModule("WhsCost", 1, "100", "0", "2", 1.5D, 1, "10"), [Is].EqualTo(0.0))
    End Sub

    <Test>
    Public Sub GetUserName_NameOfTheStoredUser_EmptyForAnUnknownID()
        Dim id As Integer = StoreUser("jdoe")
        Assert.That(CallModule("GetUserName", id), [Is].EqualTo("jdoe"))
        Assert.That(CallModule("GetUserName", id + 100), [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub UserExists_RefusesMadeUpKeysAndShortPasswords_AcceptsStoredAccount()
        StoreUser("jdoe")
        Assert.That(CallModule("UserExists", "someone", "abcdefghijklmnop", False, "", ""), [Is].False)
        Assert.That(CallModule("UserExists", "someone", "", False, "", ""), [Is].False)
        Assert.That(CallModule("UserExists", "jdoe", "", False, "", ""), [Is].True)
    End Sub

    <Test>
    Public Sub ModelParameters_SavedOnOneForm_ReadByTheNextFormsLoad()
        Using first As New frmMainForm
            Box(first, "txtOptTransCost").Text = "12.5"
            Box(first, "txtSrvRadius").Text = "777"
            CType(Field(first, "nudFreq"), NumericUpDown).Value = 3
            CallForm(first, "ModelParameters", "Save")
        End Using
        Assert.That(File.Exists(Path.Combine(work, "c:/LSTemp/LS_ModelParameters.txt")), [Is].True)
        Using second As New frmMainForm
            ' Load reads the stored parameters and then the model values from the boxes.
            second.Show()
            Application.DoEvents()
            Assert.That(Box(second, "txtOptTransCost").Text, [Is].EqualTo("12.5"))
            Assert.That(CType(Field(second, "nudFreq"), NumericUpDown).Value, [Is].EqualTo(3D))
            Assert.That(second.ServiceMiles, [Is].EqualTo(777D))
        End Using
    End Sub

    Private Shared Function StoreUser(ByVal name As String) As Integer
        Dim users As New Database1DataSet.LSUserDataTable
        Dim row As Database1DataSet.LSUserRow = users.NewLSUserRow()
        row.Name = name : row.Password = "" : row.DisplayName = name
        row.DateCreated = Today : row.DateLastLogin = Today : row.FailedLoginAttempts = 0
        users.AddLSUserRow(row)
        Call New LSUserTableAdapter().Update(users)
        Return row.ID
    End Function

    ' GeneralFunctions is a Friend module; its functions are reached by reflection.
    Private Shared Function CallModule(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m As Type = GetType(frmMainForm).Assembly.GetType("Fendavik._0.GeneralFunctions")
        Return m.GetMethod(name, Flags).Invoke(Nothing, args)
    End Function

    Private Shared Function CallForm(ByVal form As frmMainForm, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GetType(frmMainForm).GetMethod(name, Flags).Invoke(form, args)
    End Function

    ' The designer controls are Friend WithEvents (properties); the test assembly reads them by reflection.
    Private Shared Function Field(ByVal form As frmMainForm, ByVal name As String) As Object
        Return GetType(frmMainForm).GetProperty(name, Flags).GetValue(form)
    End Function

    Private Shared Function Box(ByVal form As frmMainForm, ByVal name As String) As TextBox
        Return CType(Field(form, name), TextBox)
    End Function

End Class
