''' <summary>
''' Reads and writes named, typed program options through the Visual Basic GetSetting and
''' SaveSetting store. SoftwareInfo carries the application and section keys, and the section
''' defaults to "Options". Each SoftwareOption holds a reference to one SoftwareInfo and adds its
''' own key name, type, default and current value. Values entering through the constructor default,
''' the value setter or loadSetting pass through VntToTypeValue, so they are held as the option's
''' declared type. A caller normally calls loadSetting first, may then change value, and finally
''' calls saveSettingInChanged to write back only a changed value.
''' </summary>
Public Class SoftwareInfo

    Dim mvarSoftwareName As String
    Dim mvarSectionName As String
    Sub New(ByVal newSoftwareName As String, Optional ByVal newSectionName As String = "Options")
        mvarSoftwareName = newSoftwareName
        mvarSectionName = newSectionName
    End Sub
    Public Property SoftwareName() As String
        Get
            Return mvarSoftwareName
        End Get
        Set(ByVal Value As String)
            mvarSoftwareName = Value
        End Set
    End Property
    Public Property SectionName() As String
        Get
            Return mvarSectionName
        End Get
        Set(ByVal Value As String)
            mvarSectionName = Value
        End Set
    End Property
End Class
Public Class SoftwareOption
    '
    ' requires the SoftwareInfo class
    '

    Enum SoftwareOptionType
        ''' <summary>
        ''' Members reuse VariantType codes, so their numbers match what VarType reports for the
        ''' same types.
        ''' </summary>
        SOT_INTEGER = Microsoft.VisualBasic.VariantType.Integer
        SOT_LONG = Microsoft.VisualBasic.VariantType.Long
        SOT_SINGLE = Microsoft.VisualBasic.VariantType.Single
        SOT_DOUBLE = Microsoft.VisualBasic.VariantType.Double
        SOT_CURRENCY = Microsoft.VisualBasic.VariantType.Currency
        SOT_DATE = Microsoft.VisualBasic.VariantType.Date
        SOT_STRING = Microsoft.VisualBasic.VariantType.String
        SOT_BOOLEAN = Microsoft.VisualBasic.VariantType.Boolean
        SOT_DECIMAL = Microsoft.VisualBasic.VariantType.Decimal
        SOT_BYTE = Microsoft.VisualBasic.VariantType.Byte
    End Enum


    ''' <summary>
    ''' Several options can share one SoftwareInfo instance, so renaming its application or section
    ''' redirects where all of them read and write.
    ''' </summary>
    Dim mvarSoftwareInfo As SoftwareInfo
    Dim mvarValue As Object
    Dim mvarOptionName As String
    Dim mvarOptionType As SoftwareOptionType
    Dim mvarDefaultValue As Object
    Sub New(ByRef newSoftwareInfo As SoftwareInfo, ByVal newOptionName As String, ByVal newOptionType As SoftwareOptionType, ByVal newDefaultValue As Object)
        mvarSoftwareInfo = newSoftwareInfo
        mvarOptionName = newOptionName
        mvarOptionType = newOptionType
        ' If the default cannot be converted, the type's fallback becomes the default, such as 0
        ' for SOT_INTEGER or the current time for SOT_DATE. For SOT_CURRENCY nothing is assigned
        ' and the default stays Nothing.
        VntToTypeValue(newDefaultValue, mvarDefaultValue)
    End Sub
    Public Property DefaultValue() As Object
        Get
            Return mvarDefaultValue
        End Get
        Set(ByVal value As Object)
            mvarDefaultValue = value
        End Set
    End Property
    Public Property OptionType() As SoftwareOption.SoftwareOptionType
        Get
            Return mvarOptionType
        End Get
        Set(ByVal Value As SoftwareOption.SoftwareOptionType)
            mvarOptionType = Value
        End Set
    End Property
    Public Property OptionName() As String
        Get
            Return mvarOptionName
        End Get
        Set(ByVal Value As String)
            mvarOptionName = Value
        End Set
    End Property
    Public Property value() As Object
        Get
            value = mvarValue
        End Get
        Set(ByVal newValue As Object)
            ' Conversion errors are trapped inside VntToTypeValue, so setting "abc" on an
            ' SOT_INTEGER option stores 0 rather than raising.
            Try
                VntToTypeValue(newValue, mvarValue)
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Converts varValue to the option's type, writes it into varToValue and returns True on
    ''' success. On a failed conversion it writes a type fallback and returns False.
    ''' </summary>
    Private Function VntToTypeValue(ByVal varValue As Object, ByRef varToValue As Object) As Boolean
        On Error GoTo err1
        Select Case mvarOptionType
            Case SoftwareOption.SoftwareOptionType.SOT_BOOLEAN
                varToValue = CBool(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_BYTE
                varToValue = CByte(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_DATE
                varToValue = CDate(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_DECIMAL
                varToValue = CDec(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_DOUBLE
                varToValue = CDbl(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_INTEGER
                varToValue = CInt(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_LONG
                varToValue = CLng(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_SINGLE
                varToValue = CSng(varValue)
            Case SoftwareOption.SoftwareOptionType.SOT_STRING
                varToValue = CStr(varValue)
            ' SOT_CURRENCY has no branch, so it ends here with False and leaves varToValue
            ' unchanged.
            Case Else
                Return False
        End Select
        VntToTypeValue = True
        Exit Function
' Any failed conversion jumps here. The target gets zero for numbers, False, an empty string, or
' Now for dates.
err1:

        Select Case mvarOptionType
            Case SoftwareOption.SoftwareOptionType.SOT_BOOLEAN
                varToValue = False
            Case SoftwareOption.SoftwareOptionType.SOT_BYTE
                varToValue = CByte(0)
            Case SoftwareOption.SoftwareOptionType.SOT_DATE
                varToValue = Now
            Case SoftwareOption.SoftwareOptionType.SOT_DECIMAL
                varToValue = CDec(0)
            Case SoftwareOption.SoftwareOptionType.SOT_DOUBLE
                varToValue = 0.0
            Case SoftwareOption.SoftwareOptionType.SOT_INTEGER
                varToValue = CInt(0)
            Case SoftwareOption.SoftwareOptionType.SOT_LONG
                varToValue = CLng(0)
            Case SoftwareOption.SoftwareOptionType.SOT_SINGLE
                varToValue = CSng(0.0)
            Case SoftwareOption.SoftwareOptionType.SOT_STRING
                varToValue = ""
        End Select
        VntToTypeValue = False
    End Function

    Function loadSetting() As Object
        ' GetSetting returns the stored text, or the default converted with CStr when the key does
        ' not exist yet.
        Dim resValue As String = GetSetting(mvarSoftwareInfo.SoftwareName, mvarSoftwareInfo.SectionName, mvarOptionName, CStr(mvarDefaultValue))
        Dim resConversion As Boolean = VntToTypeValue(resValue, mvarValue)

        ' Example: an SOT_INTEGER option with default 5 whose stored text is "abc" first gets 0
        ' from the fallback path, and then this replaces it with 5.
        If resConversion = False Then
            mvarValue = mvarDefaultValue
        End If

        loadSetting = mvarValue
    End Function

    Sub saveSettingInChanged()

        ' The current value is compared with the stored text, or with the default text when
        ' nothing is stored. A value equal to its default is therefore not written the first time.
        If mvarValue <> GetSetting(mvarSoftwareInfo.SoftwareName, mvarSoftwareInfo.SectionName, mvarOptionName, CStr(mvarDefaultValue)) Then
            SaveSetting(mvarSoftwareInfo.SoftwareName, mvarSoftwareInfo.SectionName, mvarOptionName, CStr(mvarValue))
        End If
    End Sub


End Class
