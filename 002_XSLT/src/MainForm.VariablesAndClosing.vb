' Holds the main form's class-level fields, its constructor, its closing handler and its disposal.
' The fields keep default shipment values, two list buffers of 1000 slots, a 100-slot import
' buffer, and candidate install folders for 32-bit and 64-bit locations, all visible to every part
' of this partial class. On closing, the form rebuilds c:\LSTemp\temp_Upload_e.XML from the first
' source file it finds, in a fixed order, and then ends the whole application. Dispose releases
' the designer component container before the base form is disposed.
Option Strict Off
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These paths start as empty strings rather than Nothing, so string operations on them cannot
    ''' hit a null reference before a file is chosen.
    ''' </summary>
    Private mstrInputCSVFile As String = ""
    Private mstrInputXSLTFile As String = ""
    Private mstrOutputCSVFile As String = ""
    Private mstrOutputXMLFile As String = ""
    'class level variables - ITEM SECTION
    Dim listboxDataItems(999) As String
    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so this array and listboxDataItems each hold
    ''' 1000 entries, indexed 0 to 999.
    ''' </summary>
    Dim listboxDataMap(999) As String
    ''' <summary>
    ''' Even numeric defaults such as weight and class are strings; with Option Strict Off they
    ''' convert implicitly if used in arithmetic, so a non-numeric value would fail only at run
    ''' time.
    ''' </summary>
    Dim destinationcountry As String = "USA"
    Dim destinationPostalCode As String = "20170"
    Dim nmfcClass As String = "60"
    Dim weight As String = "500"
    Dim originCountry As String = "USA"
    Dim originPostalCode As String = "30301"
    Dim shipmentDate As String = "20100107"
    Dim shipmentID As String = "20100107A"
    Dim OperatingSystemID As Integer = -1

    'class level variables - SMC3 Section
    Dim SMC3On As Boolean = False

    'class level variables - MAP NODES section
    Dim intHeight As Integer = 300

    'class level variables - IMPORT FILE SECTION
    Dim ImportDataFields(99) As String
    'IMPORT all from text file as a string to an array

    'VERSION class level variables
    Dim tariffName As String = "DEMOLTLA"

    'PATH 64 bit class level variables
    Dim FilePath_64bit As String = "c:\Program Files (x86)\Logix4.5\"
    ''' <summary>
    ''' Paths come in pairs for each version, one under the "(x86)" folder and one under plain
    ''' Program Files, and each ends in a backslash so a file name can be appended directly.
    ''' </summary>
    Dim FilePath_32bit As String = "c:\Program Files\Logix4.5\"
    Dim FilePath_64bit5 As String = "c:\Program Files (x86)\Logix5.0\"
    Dim FilePath_32bit5 As String = "c:\Program Files\Logix5.0\"
    Dim FilePath_64bit6 As String = "c:\Program Files (x86)\Logix6.0\"
    Dim FilePath_32bit6 As String = "c:\Program Files\Logix6.0\"
    Dim FilePath_64bit7 As String = "c:\Program Files (x86)\Logix7.0\"
    Dim FilePath_32bit7 As String = "c:\Program Files\Logix7.0\"
    Dim FilePath_64bit8 As String = "c:\Program Files (x86)\Logix8.0\"
    Dim FilePath_32bit8 As String = "c:\Program Files\Logix8.0\"
    Dim FilePath_64bit9 As String = "c:\Program Files (x86)\Logix9.0\"
    Dim FilePath_32bit9 As String = "c:\Program Files\Logix9.0\"
    'PATH class level variables
    Dim FilePath As String = "c:\Logix4.5\"
    ''' <summary>
    ''' The FormClosing handler declares a local FilePath that shadows the FilePath field, so that
    ''' handler never reads or changes the field.
    ''' </summary>
    Dim FilePath5 As String = "c:\Logix5.0\"
    Dim FilePath6 As String = "c:\Logix6.0\"
    Dim FilePath7 As String = "c:\Logix7.0\"
    Dim FilePath8 As String = "c:\Logix8.0\"
    Dim FilePath9 As String = "c:\Logix9.0\"

    Public Sub New()
        InitializeComponent()
        If radXSLT.Checked Then
        End If
    End Sub

    ''' <summary>
    ''' Both states of radXSLT lead to the same steps, and the End statement that closes each branch
    ''' stops the process at once, so no later closing code runs.
    ''' </summary>
    Private Sub frmMainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Kill Application (ends all forms)
        If Not radXSLT.Checked Then
            ' The old file is deleted first because CopyFile without the overwrite flag throws if
            ' the destination already exists.
            Dim FilePath As String = "c:\LSTemp\temp_Upload_e.XML"
            If My.Computer.FileSystem.FileExists(FilePath) Then
                Call My.Computer.FileSystem.DeleteFile(FilePath)
            End If
            ' Sources are tried in order and the first one that exists wins; for example, if
            ' temp_Upload.XML is absent but the 9.0 file under "(x86)" exists, that file is
            ' copied.
            If My.Computer.FileSystem.FileExists("c:\LSTemp\temp_Upload.XML") Then
                Call My.Computer.FileSystem.CopyFile("c:\LSTemp\temp_Upload.XML", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Logix9.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files (x86)/Logix9.0/Data/sysl.dll", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Logix8.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files (x86)/Logix8.0/Data/sysl.dll", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Logix8.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files/Logix8.0/Data/sysl.dll", FilePath)
            Else
                With My.Computer.FileSystem
                    ' The earlier delete normally leaves nothing here, but because WriteAllText is
                    ' called with append set to True, any leftover file is deleted first so the
                    ' result holds only "XSLT".
                    If .FileExists(FilePath) Then
                        Call .DeleteFile(FilePath)
                        Call .WriteAllText(FilePath, "XSLT", True)
                    Else
                        Call .WriteAllText(FilePath, "XSLT", True)
                    End If
                End With
            End If
            End
        Else
            Dim FilePath As String = "c:\LSTemp\temp_Upload_e.XML"
            If My.Computer.FileSystem.FileExists(FilePath) Then
                Call My.Computer.FileSystem.DeleteFile(FilePath)
            End If
            If My.Computer.FileSystem.FileExists("c:\LSTemp\temp_Upload.XML") Then
                Call My.Computer.FileSystem.CopyFile("c:\LSTemp\temp_Upload.XML", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Logix9.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files (x86)/Logix9.0/Data/sysl.dll", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files (x86)/Logix8.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files (x86)/Logix8.0/Data/sysl.dll", FilePath)
            ElseIf My.Computer.FileSystem.FileExists("c:/Program Files/Logix8.0/Data/sysl.dll") Then
                Call My.Computer.FileSystem.CopyFile("c:/Program Files/Logix8.0/Data/sysl.dll", FilePath)
            Else
                With My.Computer.FileSystem
                    If .FileExists(FilePath) Then
                        Call .DeleteFile(FilePath)
                        Call .WriteAllText(FilePath, "XSLT", True)
                    Else
                        Call .WriteAllText(FilePath, "XSLT", True)
                    End If
                End With
            End If
            End
        End If
    End Sub
    ''' <summary>
    ''' Managed resources in components are released only when disposing is True, while
    ''' MyBase.Dispose runs in every case.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The Nothing check is needed because the designer creates components only when the
            ' form holds non-visual components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


End Class
