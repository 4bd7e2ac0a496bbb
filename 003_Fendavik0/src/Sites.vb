''' <summary>
''' Holds one site record as a set of properties and builds a fixed-width text row from part of it
''' through DisplayName. The 13-argument constructor loads the row state: padding prefix, name,
''' starting column, region, category, six value columns, trailing detail and column separator.
''' SiteName, Region, SiteCategories, Notes, Prdt4 and Prdt5 share backing fields with that row, so
''' setting them changes the next DisplayName result. DisplayName pads the name to a column and
''' right-aligns the region in 11 characters. It then lays out each value column according to marker
''' characters the value contains, and hands plain values to formatValue for rounding, thousands
''' separators and right alignment. Several branches write the reformatted value back into its
''' field, so reading DisplayName changes the object.
''' </summary>
Public Class Sites


    ''' <summary>
    ''' Plain public field; nothing in this class reads it.
    ''' </summary>
    Public SiteColor As Color

    'Public variables for Dataset of Sites
    Private mID As Integer
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Private mLSZipLocID As Integer
    Public Property LSZipLocID() As Integer
        Get
            Return mLSZipLocID
        End Get
        Set(ByVal value As Integer)
            mLSZipLocID = value
        End Set
    End Property

    Private mIMRate As String
    Public Property IMRate() As String
        Get
            Return mIMRate
        End Get
        Set(ByVal value As String)
            mIMRate = value
        End Set
    End Property

    Private mSiteName As String
    Public Property SiteName() As String
        Get
            Return mSiteName
        End Get
        Set(ByVal value As String)
            mSiteName = value
        End Set
    End Property

    Private mCity As String
    Public Property City() As String
        Get
            Return mCity
        End Get
        Set(ByVal value As String)
            mCity = value
        End Set
    End Property

    Private mState As String
    Public Property State() As String
        Get
            Return mState
        End Get
        Set(ByVal value As String)
            mState = value
        End Set
    End Property

    Private mZip As String
    Public Property Zip() As String
        Get
            Return mZip
        End Get
        Set(ByVal value As String)
            mZip = value
        End Set
    End Property

    Private mRegion As String
    ''' <summary>
    ''' Backs mRegion, which DisplayName trims and slices directly, so it must be set (not Nothing)
    ''' before DisplayName is read.
    ''' </summary>
    Public Property Region() As String
        Get
            Return mRegion
        End Get

        Set(ByVal value As String)
            mRegion = value
        End Set
    End Property

    Private mCost As String
    Public Property Cost() As String
        Get
            Return mCost
        End Get
        Set(ByVal value As String)
            mCost = value
        End Set
    End Property

    Private mLatitude As String
    Public Property Latitude() As String
        Get
            Return mLatitude
        End Get
        Set(ByVal value As String)
            mLatitude = value
        End Set
    End Property

    Private mLongitude As String
    Public Property Longitude() As String
        Get
            Return mLongitude
        End Get

        Set(ByVal value As String)
            mLongitude = value
        End Set
    End Property

    Private mSiteCategories As Integer
    ''' <summary>
    ''' A value of 1, together with "DEFAULTS" in the site name, makes DisplayName trim and left-pad
    ''' the value columns itself instead of passing them through formatValue.
    ''' </summary>
    Public Property SiteCategories() As Integer
        Get
            Return mSiteCategories
        End Get
        Set(ByVal value As Integer)
            mSiteCategories = value
        End Set
    End Property

    Private mDisplayA As String
    ''' <summary>
    ''' Backs mDisplayA, the first value column of DisplayName; DisplayName may overwrite it with a
    ''' stripped, padded copy when it starts with "&lt;".
    ''' </summary>
    Public Property Notes() As String
        Get
            Return mDisplayA
        End Get
        Set(ByVal value As String)
            mDisplayA = value
        End Set
    End Property

    Private mNewSiteName As String
    Public Property NewSiteName() As String
        Get
            Return mNewSiteName
        End Get
        Set(ByVal value As String)
            mNewSiteName = value
        End Set
    End Property


    ''' <summary>
    ''' Quantity1 to Quantity5, Trans1 to Trans5 and Prdt1 to Prdt3 are plain storage that
    ''' DisplayName never reads.
    ''' </summary>
    Private mQuantity1 As String
    Public Property Quantity1() As String
        Get
            Return mQuantity1
        End Get
        Set(ByVal value As String)
            mQuantity1 = value
        End Set
    End Property

    Private mQuantity2 As String
    Public Property Quantity2() As String
        Get
            Return mQuantity2
        End Get
        Set(ByVal value As String)
            mQuantity2 = value
        End Set
    End Property

    Private mQuantity3 As String
    Public Property Quantity3() As String
        Get
            Return mQuantity3
        End Get
        Set(ByVal value As String)
            mQuantity3 = value
        End Set
    End Property
    Private mQuantity4 As String
    Public Property Quantity4() As String
        Get
            Return mQuantity4
        End Get
        Set(ByVal value As String)
            mQuantity4 = value
        End Set
    End Property

    Private mQuantity5 As String
    Public Property Quantity5() As String
        Get
            Return mQuantity5
        End Get
        Set(ByVal value As String)
            mQuantity5 = value
        End Set
    End Property
    Private mTrans1 As String
    Public Property Trans1() As String
        Get
            Return mTrans1
        End Get
        Set(ByVal value As String)
            mTrans1 = value
        End Set
    End Property

    Private mTrans2 As String
    Public Property Trans2() As String
        Get
            Return mTrans2
        End Get
        Set(ByVal value As String)
            mTrans2 = value
        End Set
    End Property

    Private mTrans3 As String
    Public Property Trans3() As String
        Get
            Return mTrans3
        End Get
        Set(ByVal value As String)
            mTrans3 = value
        End Set
    End Property


    Private mTrans4 As String
    Public Property Trans4() As String
        Get
            Return mTrans4
        End Get
        Set(ByVal value As String)
            mTrans4 = value
        End Set
    End Property

    Private mTrans5 As String
    Public Property Trans5() As String
        Get
            Return mTrans5
        End Get
        Set(ByVal value As String)
            mTrans5 = value
        End Set
    End Property

    Private mPrdt1 As String
    Public Property Prdt1() As String
        Get
            Return mPrdt1
        End Get
        Set(ByVal value As String)
            mPrdt1 = value
        End Set
    End Property

    Private mPrdt2 As String
    Public Property Prdt2() As String
        Get
            Return mPrdt2
        End Get
        Set(ByVal value As String)
            mPrdt2 = value
        End Set
    End Property

    Private mPrdt3 As String
    Public Property Prdt3() As String
        Get
            Return mPrdt3
        End Get
        Set(ByVal value As String)
            mPrdt3 = value
        End Set
    End Property

    Private mDisplayE As String
    ''' <summary>
    ''' Backs mDisplayE, the fifth value column of DisplayName, so values set here are laid out by
    ''' the marker rules there and may be rewritten by them.
    ''' </summary>
    Public Property Prdt4() As String
        Get
            Return mDisplayE
        End Get
        Set(ByVal value As String)
            mDisplayE = value
        End Set
    End Property

    Private mDisplayMsg As String
    ''' <summary>
    ''' Backs mDisplayMsg, the last value column before the trailing detail, with its own marker
    ''' rules in DisplayName.
    ''' </summary>
    Public Property Prdt5() As String
        Get
            Return mDisplayMsg
        End Get
        Set(ByVal value As String)
            mDisplayMsg = value
        End Set
    End Property

    Private mNewSiteName1 As String
    ''' <summary>
    ''' NewSiteName1 to 5, SiteName1 to 5 and AddSiteName1 to 5 are plain storage with no link to
    ''' the row layout.
    ''' </summary>
    Public Property NewSiteName1() As String
        Get
            Return mNewSiteName1
        End Get
        Set(ByVal value As String)
            mNewSiteName1 = value
        End Set
    End Property

    Private mNewSiteName2 As String
    Public Property NewSiteName2() As String
        Get
            Return mNewSiteName2
        End Get
        Set(ByVal value As String)
            mNewSiteName2 = value
        End Set
    End Property

    Private mNewSiteName3 As String
    Public Property NewSiteName3() As String
        Get
            Return mNewSiteName3
        End Get
        Set(ByVal value As String)
            mNewSiteName3 = value
        End Set
    End Property

    Private mNewSiteName4 As String
    Public Property NewSiteName4() As String
        Get
            Return mNewSiteName4
        End Get
        Set(ByVal value As String)
            mNewSiteName4 = value
        End Set
    End Property

    Private mNewSiteName5 As String
    Public Property NewSiteName5() As String
        Get
            Return mNewSiteName5
        End Get
        Set(ByVal value As String)
            mNewSiteName5 = value
        End Set
    End Property

    Private mSiteName1 As String
    Public Property SiteName1() As String
        Get
            Return mSiteName1
        End Get
        Set(ByVal value As String)
            mSiteName1 = value
        End Set
    End Property
    Private mSiteName2 As String
    Public Property SiteName2() As String
        Get
            Return mSiteName2
        End Get
        Set(ByVal value As String)
            mSiteName2 = value
        End Set
    End Property
    Private mSiteName3 As String
    Public Property SiteName3() As String
        Get
            Return mSiteName3
        End Get
        Set(ByVal value As String)
            mSiteName3 = value
        End Set
    End Property
    Private mSiteName4 As String
    Public Property SiteName4() As String
        Get
            Return mSiteName4
        End Get
        Set(ByVal value As String)
            mSiteName4 = value
        End Set
    End Property
    Private mSiteName5 As String
    Public Property SiteName5() As String
        Get
            Return mSiteName5
        End Get
        Set(ByVal value As String)
            mSiteName5 = value
        End Set
    End Property
    Private mAddSiteName1 As String
    Public Property AddSiteName1() As String
        Get
            Return mAddSiteName1
        End Get
        Set(ByVal value As String)
            mAddSiteName1 = value
        End Set
    End Property
    Private mAddSiteName2 As String
    Public Property AddSiteName2() As String
        Get
            Return mAddSiteName2
        End Get
        Set(ByVal value As String)
            mAddSiteName2 = value
        End Set
    End Property
    Private mAddSiteName3 As String
    Public Property AddSiteName3() As String
        Get
            Return mAddSiteName3
        End Get
        Set(ByVal value As String)
            mAddSiteName3 = value
        End Set
    End Property
    Private mAddSiteName4 As String
    Public Property AddSiteName4() As String
        Get
            Return mAddSiteName4
        End Get
        Set(ByVal value As String)
            mAddSiteName4 = value
        End Set
    End Property
    Private mAddSiteName5 As String
    Public Property AddSiteName5() As String
        Get
            Return mAddSiteName5
        End Get
        Set(ByVal value As String)
            mAddSiteName5 = value
        End Set
    End Property

    Private mCountry As String
    Public Property Country() As String
        Get
            Return mCountry
        End Get
        Set(ByVal value As String)
            mCountry = value
        End Set
    End Property

    ''' <summary>
    ''' Scratch state for DisplayName kept as fields rather than locals, so two reads running at the
    ''' same time would overwrite each other's progress.
    ''' </summary>
    Private counter As Integer
    Private DisplayString As String
    Private mPad As String
    ''' <summary>
    ''' Column count already taken by the prefix and name; set by the constructor and recomputed by
    ''' DisplayName for total rows.
    ''' </summary>
    Private mIntPad As Integer = 0
    ''' <summary>
    ''' Builds the row left to right: prefix and name padded to column 41, region in an 11-character
    ''' field, six value columns each followed by mSpace, then the detail text. The value columns
    ''' are 13 characters wide in most branches (14 for the fifth), but over-long values are never
    ''' cut, so they widen the row.
    ''' </summary>
    Public ReadOnly Property DisplayName() As String
        Get
            Dim sTempRegion As String = ""
            Dim sTempRegion1 As String = ""
            DisplayString = mPad
            ' Total rows keep the name untrimmed and derive the pad from its length plus 4,
            ' overwriting mIntPad; other rows trust the IntPad given to the constructor and ignore
            ' the trimmed name's real length.
            If mSiteName.Contains("- Total -") = True Then
                DisplayString = DisplayString & mSiteName
                mIntPad = Len(mSiteName) + 4
                counter = mIntPad
            Else
                DisplayString = DisplayString & mSiteName.Trim
                counter = mIntPad
            End If

            ' Appends 41 - counter spaces when counter is at most 40. Example: IntPad 10 gives 31
            ' spaces; a 20-character total name gives counter 24 and 17 spaces; a counter above 40
            ' adds none.
            While counter <= 40
                DisplayString = DisplayString & Space(1)
                counter = counter + 1
            End While

            ' Substring(0) returns the whole trimmed string, so this tests the trimmed region
            ' length. Longer regions are cut to their first 10 characters and get a single leading
            ' space.
            If mRegion.Trim.Substring(0).Length > 10 Then
                counter = 0

                While counter <= 9
                    sTempRegion1 = sTempRegion1 & mRegion.Trim.Substring(0).Chars(counter)
                    sTempRegion = Space(1)
                    counter = counter + 1
                End While
            Else
                ' Short regions are right-aligned: counter runs from the length to 10, adding 11 -
                ' length spaces. Example: "West" (4) gets 7 spaces, giving 11 characters; an empty
                ' region gives 11 spaces.
                sTempRegion1 = mRegion.Trim.Substring(0)
                counter = mRegion.Trim.Length
                While counter <= 10
                    sTempRegion = sTempRegion & Space(1)
                    counter = counter + 1
                End While
            End If
            ' A cut region whose tenth character is a space trims to 9 characters, so one extra
            ' space keeps the region field at 11 characters.
            If sTempRegion1.Length = 10 And sTempRegion1.Trim.Length = 9 Then
                DisplayString = DisplayString & sTempRegion & Space(1) & sTempRegion1.Trim & mSpace
            Else
                DisplayString = DisplayString & sTempRegion & sTempRegion1.Trim & mSpace
            End If


            ' Order matters: any "/", capital "T", "+", ":" or "[" wins over the later checks and
            ' the raw value is right-aligned to 13 without trimming or number formatting.
            If mDisplayA.Contains("/") = True Or mDisplayA.Contains("T") Or mDisplayA.Contains("+") = True Or mDisplayA.Contains(":") = True Or mDisplayA.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayA.PadLeft(13) & mSpace
            ElseIf mDisplayA.Contains("<") = True Then
                ' Drops the leading character and stores the padded result back into mDisplayA, so
                ' Notes and later reads return the stripped text.
                mDisplayA = mDisplayA.Trim.Substring(1).PadLeft(13)
                DisplayString = DisplayString & mDisplayA & mSpace
            ElseIf mSiteCategories = 1 And mSiteName.Contains("DEFAULTS") = True Then
                DisplayString = DisplayString & mDisplayA.Trim.PadLeft(13) & mSpace
            Else
                ' Anything else goes to formatValue with pad 12, which yields a 13-character
                ' right-aligned value for inputs up to 13 characters.
                DisplayString = DisplayString & formatValue(mDisplayA, 12) & mSpace
            End If

            ' Unlike the first column, null or empty values are caught first and sent to
            ' formatValue, which turns Nothing into "9,999,999" and an empty string into 13
            ' spaces.
            If String.IsNullOrEmpty(mDisplayB) = True Then
                DisplayString = DisplayString & formatValue(mDisplayB, 12) & mSpace
            ElseIf mSiteCategories = 1 And mSiteName.Contains("DEFAULTS") = True Then
                DisplayString = DisplayString & mDisplayB.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayB.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayB.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayB.Contains("<") = True Then

                ' Same leading-character strip and write-back as the first column.
                mDisplayB = mDisplayB.Trim.Substring(1).PadLeft(13)
                DisplayString = DisplayString & mDisplayB & mSpace
            Else
                DisplayString = DisplayString & formatValue(mDisplayB, 12) & mSpace
            End If

            ' Same rules as the second column, applied to mDisplayC.
            If String.IsNullOrEmpty(mDisplayC) = True Then
                DisplayString = DisplayString & formatValue(mDisplayC, 12) & mSpace
            ElseIf mSiteCategories = 1 And mSiteName.Contains("DEFAULTS") = True Then
                DisplayString = DisplayString & mDisplayC.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayC.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayC.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayC.Contains("<") = True Then
                mDisplayC = mDisplayC.Trim.Substring(1).PadLeft(13)

                DisplayString = DisplayString & mDisplayC & mSpace
            Else
                DisplayString = DisplayString & formatValue(mDisplayC, 12) & mSpace
            End If

            ' Same rules as the second column, applied to mDisplayD.
            If String.IsNullOrEmpty(mDisplayD) = True Then
                DisplayString = DisplayString & formatValue(mDisplayD, 12) & mSpace
            ElseIf mSiteCategories = 1 And mSiteName.Contains("DEFAULTS") = True Then
                DisplayString = DisplayString & mDisplayD.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayD.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayD.Trim.Trim.PadLeft(13) & mSpace
            ElseIf mDisplayD.Contains("<") = True Then
                mDisplayD = mDisplayD.Trim.Substring(1).PadLeft(13)
                DisplayString = DisplayString & mDisplayD & mSpace
            Else
                DisplayString = DisplayString & formatValue(mDisplayD, 12) & mSpace
            End If

            ' The fifth column is one character wider: formatValue with pad 13 and PadLeft(14)
            ' give 14 characters, while the marker branches below still pad to 13.
            If String.IsNullOrEmpty(mDisplayE) = True Then
                DisplayString = DisplayString & formatValue(mDisplayE, 13) & mSpace
            ElseIf mSiteCategories = 1 And mSiteName.Contains("DEFAULTS") = True Then
                DisplayString = DisplayString & mDisplayE.Trim.Trim.PadLeft(14) & mSpace
            ElseIf mDisplayE.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayE.Trim.Trim.PadLeft(14) & mSpace
            Else
                ' Values holding character code 171 are right-aligned untrimmed; this check runs
                ' before the "<" tests.
                If mDisplayE.Contains(Chr(171)) = True Then
                    DisplayString = DisplayString & mDisplayE.PadLeft(13) & mSpace
                ElseIf mDisplayE.Contains("<") = True Then
                    ' A "<" at the start is dropped; a "<" at the end is removed; a "<" elsewhere
                    ' is kept. In each case the padded result is stored back into mDisplayE.
                    If mDisplayE.Chars(0) = "<" Then
                        mDisplayE = mDisplayE.Substring(1).PadLeft(13)
                        DisplayString = DisplayString & mDisplayE & mSpace
                    ElseIf mDisplayE.Chars(mDisplayE.Length - 1) = "<" Then
                        mDisplayE = mDisplayE.Substring(0).Remove(mDisplayE.Length - 1).PadLeft(13)
                        DisplayString = DisplayString & mDisplayE & mSpace
                    Else
                        mDisplayE = mDisplayE.Substring(0).PadLeft(13)
                        DisplayString = DisplayString & mDisplayE & mSpace
                    End If
                ElseIf mDisplayE.Contains(">") = True Then
                    ' A ">" anywhere drops the first character after trimming and left-aligns the
                    ' rest with PadRight, unlike the right-aligned branches.
                    mDisplayE = mDisplayE.Trim.Substring(1).PadRight(13)
                    DisplayString = DisplayString & mDisplayE & mSpace

                Else
                    DisplayString = DisplayString & formatValue(mDisplayE, 13) & mSpace
                End If
                ' Runs after the column text is already appended, so it only rewrites the stored
                ' field that Prdt4 returns, not this row.
                If mDisplayE.Contains(Chr(167)) = True Then
                    mDisplayE = mDisplayE.Trim.PadLeft(13)
                End If
            End If
            ' The message column mostly left-aligns: values with "@" take 20 characters and the
            ' other marker cases take 13 with PadRight.
            If String.IsNullOrEmpty(mDisplayMsg) = True Then
                DisplayString = DisplayString & formatValue(mDisplayMsg, 12) & mSpace
            ElseIf mDisplayMsg.Contains("@") = True Then
                DisplayString = DisplayString & mDisplayMsg.PadRight(20) & mSpace
            ElseIf mDisplayMsg.Contains(Chr(171)) = True Then
                DisplayString = DisplayString & mDisplayMsg.PadRight(13) & mSpace
            ElseIf mDisplayMsg.Contains("<") = True Then
                ' Same start, end and middle "<" handling as the fifth column, with the result
                ' stored back into mDisplayMsg.
                If mDisplayMsg.Chars(0) = "<" Then
                    mDisplayMsg = mDisplayMsg.Substring(1).PadLeft(13)
                    DisplayString = DisplayString & mDisplayMsg & mSpace
                ElseIf mDisplayMsg.Chars(mDisplayMsg.Length - 1) = "<" Then
                    mDisplayMsg = mDisplayMsg.Substring(0).Remove(mDisplayMsg.Length - 1).PadLeft(13)
                    DisplayString = DisplayString & mDisplayMsg & mSpace
                Else
                    mDisplayMsg = mDisplayMsg.Substring(0).PadLeft(13)
                    DisplayString = DisplayString & mDisplayMsg & mSpace

                End If
            ElseIf mDisplayMsg.Contains(">") = True Then
                ' Only a leading ">" is dropped; a ">" elsewhere leaves the text unchanged.
                If mDisplayMsg.Substring(0).Chars(0) = ">" Then
                    DisplayString = DisplayString & mDisplayMsg.Substring(1).PadRight(13) & mSpace
                Else
                    DisplayString = DisplayString & mDisplayMsg.Substring(0).PadRight(13) & mSpace
                End If
            ElseIf mDisplayMsg.Contains("[") = True Then
                DisplayString = DisplayString & mDisplayMsg.PadRight(13) & mSpace
            ElseIf mDisplayMsg.Contains(Chr(167)) = True Then
                DisplayString = DisplayString & mDisplayMsg.PadRight(13) & mSpace
            ElseIf mDisplayMsg.Trim.Substring(0) = "******" Then
                DisplayString = DisplayString & "    " & (mDisplayMsg.Trim.Substring(0).Chars(0)) & mSpace
            Else
                DisplayString = DisplayString & formatValue(mDisplayMsg, 12) & mSpace
            End If

            ' The detail text is appended last with no separator after it.
            DisplayString = DisplayString & mDisplayDetail

            Return DisplayString

        End Get
    End Property

    Private mDisplayD As String
    Private mDisplayC As String
    Private mDisplayB As String
    Private mSpace As String
    ''' <summary>
    ''' Normalises one value and right-aligns it: Nothing becomes " 9999999 " and whitespace becomes
    ''' blanks; numbers are rounded by size; whole numbers get thousands commas; the result is
    ''' padded on the left to intPad + 1 characters.
    ''' </summary>
    Private Function formatValue(ByVal sVar As String, ByVal intPad As Integer) As String
        Dim sTempVar As String = ""
        Dim sTempVar1 As String
        Dim i As Integer

        Try
            ' Nothing cannot reach the string calls below, so it is replaced first.
            If IsNothing(sVar) Then
                sVar = " 9999999 "
            End If
            If sVar.Substring(0).Trim.Length = 0 Then
                sVar = "         "
            End If
        Catch ex As Exception
            sVar = " 9999999 "
        End Try

        ' Values of 100 and up become whole numbers, under 10 keep two decimals, 10 to under 100
        ' keep one. Example: "1234.56" becomes "1235", "3.14159" becomes "3.14" and "45.67"
        ' becomes "45.7". CLng rounds halves to the nearest even number. Negative values fall in
        ' the under-10 case.
        If IsNumeric(sVar) Then
            If CDbl(sVar) >= 100 Then
                sVar = CLng(sVar)
            ElseIf CDbl(sVar) < 10 Then
                sVar = (CLng(CDbl(sVar) * 100)) / 100
            ElseIf CDbl(sVar) < 100 Then
                sVar = (CLng(CDbl(sVar) * 10)) / 10
            End If
        End If

        ' Decimals and times are passed through trimmed with no commas, so "3.14" and "12:30" keep
        ' their form.
        If sVar.ToString.Contains(".") = True Or sVar.ToString.Contains(":") = True Then
            sTempVar1 = sVar.Trim
        ElseIf sVar.ToString.Contains("<") = True Then
            sTempVar1 = sVar.Substring(1).Trim
        Else

            ' Non-numeric text is kept as is; blank input lands here and trims to "", which pads
            ' to all spaces.
            If IsNumeric(sVar) = False And String.IsNullOrEmpty(sVar) = False Then
                sTempVar1 = sVar.Trim
            Else
                sTempVar1 = ""
                For i = 0 To sVar.Trim.Length - 1
                    ' Puts a comma after a character when the number of characters after it is a
                    ' positive multiple of 3, skipping a minus sign. Example: "9999999" becomes
                    ' "9,999,999", "-5000" becomes "-5,000", and "-123" stays "-123" rather than
                    ' "-,123".
                    If Int((sVar.Trim.Length - 1 - i) / 3) * 3 = (sVar.Trim.Length - 1 - i) / 3 * 3 And sVar.Trim.Length - 1 - i > 0 And sVar.Trim().Chars(i) <> "-"c Then
                        sTempVar1 = sTempVar1 & sVar.Trim().Chars(i)
                        sTempVar1 = sTempVar1 & ","
                    Else
                        sTempVar1 = sTempVar1 & sVar.Trim().Chars(i)
                    End If
                Next
            End If
        End If

        sTempVar = ""
        ' Adds intPad - length + 1 spaces. Example: "9,999,999" (9) with pad 12 gets 4 spaces,
        ' making 13; a value longer than intPad gets none and is not cut.
        For i = sTempVar1.Trim.Length To intPad
            sTempVar = sTempVar & Space(1)
        Next

        Return sTempVar & sTempVar1.Trim
    End Function

    ''' <summary>
    ''' Leaves the name, region and first value column Nothing, so SiteName, Region and Notes must
    ''' be set before DisplayName is read.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads everything DisplayName uses. IntPad is the column count the name part is treated as
    ''' already taking when the name is not a total row, and sSpace is appended after every value
    ''' column.
    ''' </summary>
    Public Sub New(ByVal sPad As String, _
                   ByVal sSiteName As String, _
                   ByVal IntPad As Integer, _
                   ByVal sRegion As String, _
                   ByVal sSiteCategories As Integer, _
                   ByVal sDisplayA As String, _
                   ByVal sDisplayB As String, _
                   ByVal sDisplayC As String, _
                   ByVal sDisplayD As String, _
                   ByVal sDisplayE As String, _
                   ByVal sDisplayMsg As String, _
                   ByVal sDisplayDetail As String, _
                   ByVal sSpace As String)

        mPad = sPad
        mIntPad = IntPad
        mSiteName = sSiteName
        mRegion = sRegion
        mSiteCategories = sSiteCategories
        mDisplayA = sDisplayA
        mDisplayB = sDisplayB
        mDisplayC = sDisplayC
        mDisplayD = sDisplayD
        mDisplayE = sDisplayE
        mDisplayMsg = sDisplayMsg
        mDisplayDetail = sDisplayDetail
        mSpace = sSpace
    End Sub

    ''' <summary>
    ''' Appended unchanged at the end of every DisplayName row; only the constructor sets it.
    ''' </summary>
    Private mDisplayDetail As String
End Class
