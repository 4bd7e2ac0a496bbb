Imports Fendavik._0

''' <summary>
''' Routines of the main window and of GeneralFunctions: the warehouse cost, the user name and
''' licence tests of the login, and the model parameters kept between sessions.
''' </summary>
<TestFixture>
Public Class RoutinesTests
    Inherits TestSupport

    Public Sub New()
        MyBase.New(withLSTemp:=False)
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
        Dim id As Integer = StoreUser("jdoe", "", Today)
        Assert.That(CallModule("GetUserName", id), [Is].EqualTo("jdoe"))
        Assert.That(CallModule("GetUserName", id + 100), [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub UserExists_RefusesMadeUpKeysAndShortPasswords_AcceptsStoredAccount()
        StoreUser("jdoe", "", Today)
        Assert.That(CallModule("UserExists", "someone", "abcdefghijklmnop", False, "", ""), [Is].False)
        Assert.That(CallModule("UserExists", "someone", "", False, "", ""), [Is].False)
        Assert.That(CallModule("UserExists", "jdoe", "", False, "", ""), [Is].True)
    End Sub

    <Test>
    Public Sub ModelParameters_SavedOnOneForm_ReadByTheNextFormsLoad()
        Using first As New frmMainForm
            Ctl(Of TextBox)(first, "txtOptTransCost").Text = "12.5"
            Ctl(Of TextBox)(first, "txtSrvRadius").Text = "777"
            Ctl(Of NumericUpDown)(first, "nudFreq").Value = 3
            CallForm(first, "ModelParameters", "Save")
        End Using
        Assert.That(File.Exists(Path.Combine(work, "c:/LSTemp/LS_ModelParameters.txt")), [Is].True)
        Using second As New frmMainForm
            ' Load reads the stored parameters and then the model values from the boxes.
            second.Show()
            Application.DoEvents()
            Assert.That(Ctl(Of TextBox)(second, "txtOptTransCost").Text, [Is].EqualTo("12.5"))
            Assert.That(Ctl(Of NumericUpDown)(second, "nudFreq").Value, [Is].EqualTo(3D))
            Assert.That(second.ServiceMiles, [Is].EqualTo(777D))
        End Using
    End Sub

    Private Shared Function CallForm(ByVal form As frmMainForm, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GetType(frmMainForm).GetMethod(name, Flags).Invoke(form, args)
    End Function

End Class
