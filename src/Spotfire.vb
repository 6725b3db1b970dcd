Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Module Spotfire

    'Structure to use for creating Spotfire data sets. Each 'row' of the matrix will be 1 column of Spotfire data set, with each row
    '   being 1 variable. Number of columns in the data set equals the number of elements in the structure array.
    Public Structure SpotfireColumns
        'Main (all same) each column (<variables>). May need to extend this later to be interactive
        Dim SH_TestName As String
        Dim SH_Date As String
        Dim SH_Time As String
        Dim SH_DesiredTemperature As String
        Dim SH_MeasuredTemperature As String
        Dim SH_FSRange As String
        Dim SH_SpeedMode As String
        Dim SH_TestMode As String
        'Spotfire program timing related variables - 1 per column (all same in row)
        Dim SH_MCLKfreq As String
        Dim SH_CONVLowInt As String
        Dim SH_CONVHighInt As String
        Dim SH_CONVLowTime As String
        Dim SH_CONVHighTime As String
        Dim SH_CONVFreqAvg As String
        Dim SH_CLKHigh As String
        Dim SH_CLKLow As String
        Dim SH_CLKFreq As String
        Dim SH_FormatFPGA As String
        Dim SH_ChannelCount As String
        Dim SH_DCLKHigh As String
        Dim SH_DCLKLow As String
        Dim SH_DCLKFreq As String
        Dim SH_nDVALIDignore As String
        Dim SH_nDVALIDread As String
        Dim SH_DCLKWait As String
        'Spotfire program variables - 1 per column (all same in row)
        Dim SH_TesterType As String
        Dim SH_DaughterCard As String
        Dim SH_FirmwareVersion As String
        Dim SH_SoftwareBuild As String
        'CFG Registers Data (just value for measurement (all same in row)
        Dim SH_Bit15 As String
        Dim SH_Bit14 As String
        Dim SH_Bit13 As String
        Dim SH_Bit12 As String
        Dim SH_Bit8 As String
        Dim SH_Bit6 As String
        Dim SH_Bit5 As String
        Dim SH_Bit4 As String
        Dim SH_Bit3 As String
        'Instrument Data - 1 value per column (all same in row)
        Dim SH_IdealVin As String
        Dim SH_MeasuredVin As String
        Dim SH_Rin As String
        Dim SH_Csen As String
        'PS Data - 1 per supply for each column (all same in the row)
        Dim SH_Desired_VSPA As String
        Dim SH_Measured_VSPA As String
        Dim SH_Measured_Ia As String
        Dim SH_Desired_VSPD As String
        Dim SH_Measured_VSPD As String
        Dim SH_Measured_Id As String
        'The next 2 variables are to be entered by the user - for each column (non redundant)
        Dim SH_LotTraceCode As String
        Dim SH_UnitName As String
        'Unit readings (Data) for each column (non redundant)
        Dim SH_ChannelName As String
        Dim SH_ChannelNum As String 'all even for board 1, all odd for board 2
        Dim SH_EvenOdd As String
        Dim SH_AB As String
        Dim SH_TopBottom As String
        Dim SH_AVG_Code As String 'only one average #
        Dim SH_NoiseRMS_Code As String
        Dim SH_NoisePKPK_Code As String
        Dim SH_Min_Code As String
        Dim SH_Max_Code As String
        Dim SH_AVG_PPM As String
        Dim SH_NoiseRMS_PPM As String
        'Unit readings (Data) for each column (non redundant)
        Dim SH_AVG_Code2 As String
        Dim SH_NoiseRMS_Code2 As String
        Dim SH_NoisePKPK_Code2 As String
        Dim SH_Min_Code2 As String
        Dim SH_Max_Code2 As String
        Dim SH_AVG_PPM2 As String
        Dim SH_NoiseRMS_PPM2 As String
        'Analysis data (test dependent) (each column - non redundant)
        Dim SH_FSpC As String 'used for selecting conversion factor (test dependent)
        Dim SH_PercentErrorFromIdeal As String
        Dim SH_ABMatch As String
        Dim SH_CONVLowInt2 As String
        Dim SH_CONVHighInt2 As String
        Dim SH_CONVLowTime2 As String
        Dim SH_CONVHighTime2 As String
        Dim SH_CalculatedResult As String
        Dim SH_NormalizedAVG_PPM As String
        Dim SH_PPMperV_ToNextStep As String
        Dim SH_PPMDiffFromEPFL As String
        Dim SH_PercentRatioToLimit As String
        Dim SH_ABS As String
        Dim SH_REL As String
    End Structure
    ''' <summary>
    ''' Each SFC element is written as one line by WriteRowToSpotfireFile, and its fields become
    ''' that line's columns.
    ''' </summary>
    Public Structure SpotfireDataSet
        'This is a list of columns. Each column item is more or less a row of data
        Dim SFC() As SpotfireColumns
    End Structure
    ''' <summary>
    ''' Any value other than these two is treated as CSV by the file writers.
    ''' </summary>
    Public Enum DataFileType As Integer
        CSV = 1 'comma delimited
        TAB = 2 'tab delimited
    End Enum
    ''' <summary>
    ''' The shown writers put type names as text ("Real", "Integer") in the data type row, not these
    ''' numbers.
    ''' </summary>
    Public Enum SpotfireType As Integer
        'SpotFire data file data type values
        SF_String = 1
        SF_Integer = 2
        SF_Real = 3 'long float type
        SF_Date = 4
        SF_Time = 5
        SF_DateTime = 6 'Date/Time datatype
        SF_Currency = 7
    End Enum
    Public Structure StructExample
        Dim EnumVar As SpotfireType
        Dim i As Integer
        Dim StrVar As String
    End Structure
    Public SpotfireFileString As String
    Public NewSpotfireFile As Boolean
    Public SpotfireFileActive As Boolean
    ''' <summary>
    ''' These three are written verbatim as one column by AppendTestSetupToSpotfireOutputStr. They
    ''' must not contain a comma, or the title, type and value rows fall out of step.
    ''' </summary>
    Public TestSetupTitleString As String
    Public TestSetupDataTypeString As String
    Public TestSetupDataValueString As String

    ''' <summary>
    ''' Each block adds one title and one data type (only when CreateTitles is True) and one value
    ''' to every row, each followed by a comma. The three strings therefore keep the same column
    ''' order. Data is appended on every call. DataString must have at least DSCount elements. With
    ''' DSCount 0 only titles and types are added. DSCount is passed ByRef but is not changed here.
    ''' </summary>
    Public Function AppendFPGARegsToSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        On Error GoTo ErrExit

        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Master CLK MHz" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        Dim i As Integer
        For i = 0 To DSCount - 1
            ' The text is converted to a number and scaled by 10^6, e.g. "2" becomes 2000000.
            DataString(i) = DataString(i) & 1000000 * Main_Renamed.MasterClkFreq.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CONV Low Int" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Multiplying by 1 forces the text through numeric conversion, so the number is
            ' written rather than the raw text, e.g. "0100" is written as 100. Non-numeric text
            ' raises an error to ErrExit.
            DataString(i) = DataString(i) & 1 * Main_Renamed.ConvLowInt.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CONV High Int" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & 1 * Main_Renamed.ConvHighInt.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CONV Low Time" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Drops the last 3 characters of the label text, e.g. a 10-character text keeps its
            ' first 7. Text shorter than 3 characters gives Left a negative length, which raises
            ' an error and returns -1 through ErrExit.
            DataString(i) = DataString(i) & Left(Main_Renamed.ConvLowIntTime.Text, Len(Main_Renamed.ConvLowIntTime.Text) - 3) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CONV High Time" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Left(Main_Renamed.ConvHighIntTime.Text, Len(Main_Renamed.ConvHighIntTime.Text) - 3) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CONV Freq Avg" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Right drops the first 4 characters, then Left keeps Len - 8 of what is left, so 4
            ' characters come off each end. For example, a 20-character text keeps characters 5 to
            ' 16. Text shorter than 8 characters makes a length negative, and Left/Right raise to
            ' ErrExit.
            DataString(i) = DataString(i) & Left(Right(Main_Renamed.ConvSampleFreq.Text, Len(Main_Renamed.ConvSampleFreq.Text) - 4), Len(Main_Renamed.ConvSampleFreq.Text) - 8) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CLK High" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & 1 * Main_Renamed.ClkCfgHigh.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CLK Low" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & 1 * Main_Renamed.ClkCfgLow.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CLK Freq" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Drops the last 4 characters of the label text. Shorter text raises an error to
            ' ErrExit.
            DataString(i) = DataString(i) & Left(Main_Renamed.CLKfreq.Text, Len(Main_Renamed.CLKfreq.Text) - 4) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "CLK Duty" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Drops the last 6 characters of the label text. Shorter text raises an error to
            ' ErrExit.
            DataString(i) = DataString(i) & Left(Main_Renamed.CLKduty.Text, Len(Main_Renamed.CLKduty.Text) - 6) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Format (FPGA)" & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Drops the last 4 characters of the selected item. With nothing selected,
            ' SelectedItem is Nothing and the call raises to ErrExit.
            DataString(i) = DataString(i) & Left(Main_Renamed.FormatCombo.SelectedItem.ToString, Len(Main_Renamed.FormatCombo.SelectedItem.ToString) - 4) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Channel Count" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' CInt needs numeric item text, or it raises to ErrExit.
            DataString(i) = DataString(i) & CInt(Main_Renamed.ChannelCount.SelectedItem.ToString) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DCLK High" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & 1 * Main_Renamed.DclkHigh.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DCLK Low" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & 1 * Main_Renamed.DclkLow.Text & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DCLK Freq" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Left(Main_Renamed.DCLKfreq.Text, Len(Main_Renamed.DCLKfreq.Text) - 4) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DCLK Duty" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Left(Main_Renamed.DCLKduty.Text, Len(Main_Renamed.DCLKduty.Text) - 6) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "nDVALID ignore" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Non-numeric text raises to ErrExit.
            DataString(i) = DataString(i) & CInt(Main_Renamed.nDvalidIgnore.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "nDVALID read" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CInt(Main_Renamed.nDvalidRead.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DCLK Wait" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CInt(Main_Renamed.DclkWait.Text) & ","
        Next i

        '/////////////////////
        Return 0
' Columns appended before the failing step stay in TitleString, DataTypeString and DataString. The
' caller gets -1, but the strings are not rolled back.
ErrExit:  'general error handling
        Return Err
    End Function
    Public Function AppendProgramInfoToSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        On Error GoTo ErrExit

        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Software Build" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        Dim i As Integer
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Application.ProductVersion & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Daughter Card" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' With nothing selected, SelectedIndex is -1 and the lookup raises to ErrExit.
            DataString(i) = DataString(i) & VB6.GetItemString(Main_Renamed.DaughterCardCombo, Main_Renamed.DaughterCardCombo.SelectedIndex) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Firmware Version" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Main_Renamed.FirmwareVersion & ","
        Next i
        '/////////////////////
        Return 0
ErrExit:  'general error handling
        Return Err
    End Function

    ''' <summary>
    ''' No error handler, so a non-integer bit text raises to the caller. Bits are emitted from 15
    ''' down to 0. Each title comes from the form's BitNName label and is added only where BitNV is
    ''' True.
    ''' </summary>
    Public Function AppendCFGRegsToSpotfileOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        If CreateTitles And Main_Renamed.Bit15V Then
            TitleString = TitleString & Main_Renamed.Bit15Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit15V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit15Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit14V Then
            TitleString = TitleString & Main_Renamed.Bit14Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit14V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit14Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit13V Then
            TitleString = TitleString & Main_Renamed.Bit13Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit13V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit13Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit12V Then
            TitleString = TitleString & Main_Renamed.Bit12Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit12V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit12Text.Text) & ","

        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit11V Then
            TitleString = TitleString & Main_Renamed.Bit11Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit11V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit11Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit10V Then
            TitleString = TitleString & Main_Renamed.Bit10Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit10V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit10Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit9V Then
            TitleString = TitleString & Main_Renamed.Bit9Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit9V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit9Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit8V Then
            TitleString = TitleString & Main_Renamed.Bit8Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit8V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit8Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit7V Then
            TitleString = TitleString & Main_Renamed.Bit7Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit7V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit7Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit6V Then
            TitleString = TitleString & Main_Renamed.Bit6Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit6V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit6Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit5V Then
            TitleString = TitleString & Main_Renamed.Bit5Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit5V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit5Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit4V Then
            TitleString = TitleString & Main_Renamed.Bit4Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit4V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit4Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit3V Then
            TitleString = TitleString & Main_Renamed.Bit3Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit3V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit3Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit2V Then
            TitleString = TitleString & Main_Renamed.Bit2Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit2V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit2Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit1V Then
            TitleString = TitleString & Main_Renamed.Bit1Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit1V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit1Text.Text) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles And Main_Renamed.Bit0V Then
            TitleString = TitleString & Main_Renamed.Bit0Name.Text & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            If Main_Renamed.Bit0V Then DataString(i) = DataString(i) & CInt(Main_Renamed.Bit0Text.Text) & ","
        Next i
        '/////////////////////
        Return 0
    End Function
    ''' <summary>
    ''' No error handler. A non-numeric bit text raises to the caller. Adds four columns: FSRange,
    ''' SpeedMode, TestMode and Csen.
    ''' </summary>
    Public Function AppendShortDDC264CFGToSpotfileOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer 'j and k are temporary variables used for for-next loops
        Dim DataArray(8) As String
        '////FS range
        If CreateTitles Then
            TitleString = TitleString & "FSRange" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        'FS Range - Bits 9-11
        'Calculation: (Bit11)*4 + (Bit10)*2 + (Bit9)
        j = CInt(Main_Renamed.Bit11Text.Text) * 4 + CInt(Main_Renamed.Bit10Text.Text) * 2 + CInt(Main_Renamed.Bit9Text.Text)
        ' j is computed once before the loop. For example, bits 11, 10 and 9 set to 1, 0 and 1
        ' give j = 5 and "5 - 250pC". j = 0 gives the fixed text "0 - 12pC".
        For i = 0 To DSCount - 1
            If j > 0 Then
                DataString(i) = DataString(i) & j & " - " & j * 50 & "pC" & ","
            Else
                DataString(i) = DataString(i) & "0 - 12pC" & ","
            End If
        Next i
        '/////////////////////
        'Add Titles and DataTypes (SpeedMode)
        If CreateTitles Then
            TitleString = TitleString & "SpeedMode" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            ' Only the exact text "0" gives Low Speed. Any other text, including empty, gives High
            ' Speed.
            If Main_Renamed.Bit7Text.Text = "0" Then
                DataString(i) = DataString(i) & "Low Speed" & ","
            Else
                DataString(i) = DataString(i) & "High Speed" & ","
            End If
        Next i
        '/////////////////////
        'Add Data
        '###Test Mode - Bits 0-2
        If CreateTitles Then
            TitleString = TitleString & "TestMode" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        'Calculation: (Bit2)*4 + (Bit1)*2 + (Bit0)
        j = CInt(Main_Renamed.Bit2Text.Text) * 4 + CInt(Main_Renamed.Bit1Text.Text) * 2 + CInt(Main_Renamed.Bit0Text.Text)
        ' With 0/1 bit texts j is 0 to 7. A higher value only occurs if a bit text holds a number
        ' above 1.
        For i = 0 To DSCount - 1
            If j = 0 Then
                DataString(i) = DataString(i) & "TM0 - Normal Mode" & ","
            ElseIf j = 1 Then
                DataString(i) = DataString(i) & "TM1 - Test (no caps)" & ","
            ElseIf j = 2 Then
                DataString(i) = DataString(i) & "TM2 - Read SREG Mode" & ","
            ElseIf j = 3 Then
                DataString(i) = DataString(i) & "TM3 - Trim Mode" & ","
            ElseIf j = 4 Then
                DataString(i) = DataString(i) & "TM4 - FTM/Vector" & ","
            ElseIf j = 5 Then
                DataString(i) = DataString(i) & "TM5 - Modeval" & ","
            ElseIf j = 6 Then
                DataString(i) = DataString(i) & "TM6 - Test (35pF caps)" & ","
            ElseIf j = 7 Then
                DataString(i) = DataString(i) & "TM7 - SREG Mode" & ","
            Else
                DataString(i) = DataString(i) & "TM" & j & " - " & "Unknown" & ","
            End If
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        'Csen - no bit #. configurable on board rather than sreg.
        If CreateTitles Then
            TitleString = TitleString & "Csen" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Data
        If Main_Renamed.UsingCapBoard.Checked Then
            'If Csen = 0-7 = 0, 20, 33, 47, 100, 270, 470, 1000 pF
            DataArray(7) = "0pF"
            DataArray(6) = "20pF"
            DataArray(5) = "33pF"
            DataArray(4) = "47pF"
            DataArray(3) = "100pF"
            DataArray(2) = "270pF"
            DataArray(1) = "470pF"
            DataArray(0) = "1000pF"

            ' Only a 512-row set is mapped. Block j is rows 32*j to 32*j+31 in the first half,
            ' plus the same block in the second half (256 and up). Eight blocks of 32 in two
            ' halves cover all 512 rows once. For example, rows 70 and 326 both fall in block 2
            ' and get "270pF". Any other row count writes "Unknown" for every row.
            If DSCount = 512 Then
                For j = 0 To 7
                    For k = (0 + 32 * j) To (31 + 32 * j)
                        DataString(k) = DataString(k) & DataArray(j) & ","
                    Next k
                    For k = (256 + 32 * j) To (287 + 32 * j)
                        DataString(k) = DataString(k) & DataArray(j) & ","
                    Next k
                Next j
            Else
                For i = 0 To DSCount - 1
                    DataString(i) = DataString(i) & "Unknown" & ","
                Next i
            End If
        Else
            For i = 0 To DSCount - 1
                ' Without the cap board, every row gets the Csen text exactly as entered.
                DataString(i) = DataString(i) & Main_Renamed.CsenText.Text & ","
            Next i
        End If
        Return 0
    End Function
    ''' <summary>
    ''' DateString and TimeString are read again for each row, so rows written across a second
    ''' boundary can differ in time.
    ''' </summary>
    Public Function AppendTimeStampToSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        On Error GoTo ErrExit

        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Date" & ","
            DataTypeString = DataTypeString & "Date" & ","
        End If
        'Add Data
        Dim i As Integer
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & DateString & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Time" & ","
            DataTypeString = DataTypeString & "Time" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & TimeString & ","
        Next i
        Return 0
ErrExit:  'general error handling
        Return Err
    End Function
    ''' <summary>
    ''' MeasuredTemp is fixed at 25 and written with one decimal as "25.0". DesiredTemp defaults to
    ''' 25 when not passed.
    ''' </summary>
    Public Function AppendTemperatureToSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False, Optional ByVal DesiredTemp As Double = 25) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1
        Dim i As Integer
        Dim MeasuredTemp As Double = 25
        Dim TempStr As String

        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "DesiredTemp" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DesiredTemp) & ","
        Next i
        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "MeasuredTemp" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        TempStr = Format(MeasuredTemp, "0.0")
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & TempStr & ","
        Next i
        '/////////////////////
        Return 0
    End Function
    ''' <summary>
    ''' One column per checked item in TitleBox. Type and value are read from DataTypeBox and
    ''' DataValueBox at the same index, so the three lists must stay in parallel order and be at
    ''' least as long as TitleBox. Nothing is appended when no item is checked.
    ''' </summary>
    Public Function AppendSpotfireFeaturesFormDatatoSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1

        Dim i, j As Integer
        For j = 0 To SpotfireFeatures.TitleBox.CheckedIndices.Count - 1
            If CreateTitles Then
                TitleString = TitleString & SpotfireFeatures.TitleBox.Items(SpotfireFeatures.TitleBox.CheckedIndices(j)) & ","
                DataTypeString = DataTypeString & SpotfireFeatures.DataTypeBox.Items(SpotfireFeatures.TitleBox.CheckedIndices(j)) & ","
            End If
            For i = 0 To DSCount - 1
                DataString(i) = DataString(i) & SpotfireFeatures.DataValueBox.Items(SpotfireFeatures.TitleBox.CheckedIndices(j)) & ","
            Next i
        Next j
        Return 0
    End Function
    ''' <summary>
    ''' Repeats the single TestSetup title, type and value once per checked TitleBox item, e.g.
    ''' three checked items give the same column three times. Nothing is appended when none are
    ''' checked.
    ''' </summary>
    Public Function AppendTestSetupToSpotfireOutputStr(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        'This function will add the titles and datatypes to the ByRef TitleString and DataTypeString vars,
        'and the data to 'DataString'. You should send the total number of data rows in DSCount, it should not change

        Dim Err As Integer
        Err = -1

        Dim i, j As Integer
        For j = 0 To SpotfireFeatures.TitleBox.CheckedIndices.Count - 1
            If CreateTitles Then
                TitleString = TitleString & TestSetupTitleString & ","
                DataTypeString = DataTypeString & TestSetupDataTypeString & ","
            End If
            For i = 0 To DSCount - 1
                DataString(i) = DataString(i) & TestSetupDataValueString & ","
            Next i
        Next j
        Return 0
    End Function
    ''' <summary>
    ''' This must run first in a build sequence. ReDim without Preserve discards anything already in
    ''' DataString, and DSCount is set here from NumDataSets for the calls that follow. The array
    ''' gets DSCount + 1 elements, and only 0 to DSCount - 1 are filled.
    ''' </summary>
    Public Function RecordReadingToMemory(ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False) As Integer
        Dim i As Integer
        Dim Err As Integer
        Err = -1

        DSCount = DataManagement.NumDataSets
        ReDim DataString(DSCount)

        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "UnitNum" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "ChannelName" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "ChannelNum" & ","
            DataTypeString = DataTypeString & "Integer" & ","
        End If
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Even/Odd" & ","
            DataTypeString = DataTypeString & "String" & ","
            TitleString = TitleString & "A/B" & ","
            DataTypeString = DataTypeString & "String" & ","
        End If
        'Parse the data set information
        Dim Err2 As Integer
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & Main_Renamed.UnitNumberText.Text & ","
            DataString(i) = DataString(i) & DataManagement.ddcData(i).Name & ","
            ' Channel names are expected as a number followed by one suffix character, e.g. "07A"
            ' gives 7, "Odd" and "A". An empty or non-numeric name raises, and no handler here
            ' catches it.
            Err2 = CInt(Left(DataManagement.ddcData(i).Name, Len(DataManagement.ddcData(i).Name) - 1))
            DataString(i) = DataString(i) & Err2 & ","
            If Err2 Mod 2 = 0 Then
                DataString(i) = DataString(i) & "Even" & ","
            Else
                DataString(i) = DataString(i) & "Odd" & ","
            End If
            DataString(i) = DataString(i) & Right(DataManagement.ddcData(i).Name, 1) & ","
        Next i

        '/////////////////////
        'Add Titles and DataTypes
        If CreateTitles Then
            TitleString = TitleString & "Average [Codes]" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DataManagement.ddcData(i).Yavg) & ","
        Next i
        'Add Titles and DataTypes RMS
        If CreateTitles Then
            TitleString = TitleString & "Noise RMS [Codes]" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DataManagement.ddcData(i).Yrms) & ","
        Next i
        If CreateTitles Then
            TitleString = TitleString & "Noise Pk-Pk [Codes]" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DataManagement.ddcData(i).Yp2p) & ","
        Next i
        '/////////////////////
        If CreateTitles Then
            TitleString = TitleString & "Min [Codes]" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DataManagement.ddcData(i).Ymin) & ","
        Next i
        '/////////////////////
        If CreateTitles Then
            TitleString = TitleString & "Max [Codes]" & ","
            DataTypeString = DataTypeString & "Real" & ","
        End If
        'Add Data
        For i = 0 To DSCount - 1
            DataString(i) = DataString(i) & CStr(DataManagement.ddcData(i).Ymax) & ","
        Next i
        '/////////////////////

        Return 0
    End Function
    ''' <summary>
    ''' File number 1 is fixed, so no other file may be open as #1 when this runs. CreateTitles True
    ''' opens in Output mode and truncates any existing file. False opens in Append mode. With
    ''' CreateTitles True and WriteData False, the file is left holding only the two header lines.
    ''' </summary>
    Public Function WriteSpotfireOutputStrToFile(ByRef FileString As String, ByRef TitleString As String, ByRef DataTypeString As String, ByRef DataString() As String, ByRef DSCount As Integer, Optional ByVal CreateTitles As Boolean = False, Optional ByVal WriteData As Boolean = True) As Integer
        Dim Err As Integer
        Dim i As Integer
        Err = -1
        'basic process: open new file, write titles and datatypes (CreateTitles = True). 
        'Second use: write the actual data for the current reading (CreateTitles = False, WriteData = True)
        'Third use: Just writes titles and datatypes for appending to 2nd use (CreateTitles = True, WriteData = False)
        If CreateTitles Then
            'open a new file (titles need to be written once)
            Try
                FileSystem.FileOpen(1, FileString, OpenMode.Output, OpenAccess.Write)
            Catch ex As Exception
                MsgBox("Error trying to open new file " + FileString + " for output.", , "File I/O error")
                GoTo CleanUp
            Finally

            End Try
            'write the titles in the first row (written once, reset when starting new file)
            Try
                ' PrintLine adds the line ending. The trailing comma left by the Append functions
                ' is written as is.
                PrintLine(1, TitleString)
                PrintLine(1, DataTypeString)
            Catch ex As Exception
                MsgBox("Error trying to write to file.", , "File I/O error")
            Finally
            End Try
        Else
            'else append rest of the rows of data
            Try
                ' An open failure returns -1 without closing.
                FileSystem.FileOpen(1, FileString, OpenMode.Append, OpenAccess.Write)
            Catch ex As Exception
                MsgBox("Error trying to open file " + FileString + " for appending output.", , "File I/O error")
                GoTo CleanUp
            Finally

            End Try
        End If
        ' Write errors only show a message box. The file is still closed and 0 is returned.
        If WriteData Then
            'write rest of the data
            Try
                For i = 0 To DSCount - 1
                    PrintLine(1, DataString(i))
                Next i
            Catch ex As Exception
                MsgBox("Error trying to write to file.", , "File I/O error")
            Finally
            End Try
        End If
        'clean-up
        FileSystem.FileClose(1)
        Err = 0
CleanUp:
        Return Err
    End Function

    ''' <summary>
    ''' SFC must already be allocated. Fields set to "" are written as empty fields rather than
    ''' Nothing.
    ''' </summary>
    Public Function InitializeSFDS(ByRef SFDS As SpotfireDataSet) As Integer
        'fills in a blank SFDS structure so it can be printed out to a data file
        'just a blank spreadsheet that needs to be filled in to use in Spotfire
        Dim i As Integer
        Dim Err As Integer
        Err = -1
        For i = 0 To SFDS.SFC.Length - 1
            SFDS.SFC(i).SH_TestName = ""
            SFDS.SFC(i).SH_Date = ""
            SFDS.SFC(i).SH_Time = ""
            SFDS.SFC(i).SH_DesiredTemperature = ""
            SFDS.SFC(i).SH_MeasuredTemperature = ""
            SFDS.SFC(i).SH_FSRange = ""
            SFDS.SFC(i).SH_SpeedMode = ""
            SFDS.SFC(i).SH_TestMode = ""
            'Spotfire program timing related variables - 1 per column (all same in row)
            SFDS.SFC(i).SH_MCLKfreq = ""
            SFDS.SFC(i).SH_CONVLowInt = ""
            SFDS.SFC(i).SH_CONVHighInt = ""
            SFDS.SFC(i).SH_CONVLowTime = ""
            SFDS.SFC(i).SH_CONVHighTime = ""
            SFDS.SFC(i).SH_CONVFreqAvg = ""
            SFDS.SFC(i).SH_CLKHigh = ""
            SFDS.SFC(i).SH_CLKLow = ""
            SFDS.SFC(i).SH_CLKFreq = ""
            SFDS.SFC(i).SH_FormatFPGA = ""
            SFDS.SFC(i).SH_ChannelCount = ""
            SFDS.SFC(i).SH_DCLKHigh = ""
            SFDS.SFC(i).SH_DCLKLow = ""
            SFDS.SFC(i).SH_DCLKFreq = ""
            SFDS.SFC(i).SH_nDVALIDignore = ""
            SFDS.SFC(i).SH_nDVALIDread = ""
            SFDS.SFC(i).SH_DCLKWait = ""
            SFDS.SFC(i).SH_TesterType = ""
            SFDS.SFC(i).SH_DaughterCard = ""
            SFDS.SFC(i).SH_FirmwareVersion = ""
            SFDS.SFC(i).SH_SoftwareBuild = ""
            SFDS.SFC(i).SH_Bit15 = ""
            SFDS.SFC(i).SH_Bit14 = ""
            SFDS.SFC(i).SH_Bit13 = ""
            SFDS.SFC(i).SH_Bit12 = ""
            SFDS.SFC(i).SH_Bit8 = ""
            SFDS.SFC(i).SH_Bit6 = ""
            SFDS.SFC(i).SH_Bit5 = ""
            SFDS.SFC(i).SH_Bit4 = ""
            SFDS.SFC(i).SH_Bit3 = ""
            SFDS.SFC(i).SH_IdealVin = ""
            SFDS.SFC(i).SH_MeasuredVin = ""
            SFDS.SFC(i).SH_Rin = ""
            SFDS.SFC(i).SH_Csen = ""
            SFDS.SFC(i).SH_Desired_VSPA = ""
            SFDS.SFC(i).SH_Measured_VSPA = ""
            SFDS.SFC(i).SH_Measured_Ia = ""
            SFDS.SFC(i).SH_Desired_VSPD = ""
            SFDS.SFC(i).SH_Measured_VSPD = ""
            SFDS.SFC(i).SH_Measured_Id = ""
            SFDS.SFC(i).SH_LotTraceCode = ""
            SFDS.SFC(i).SH_UnitName = ""
            SFDS.SFC(i).SH_ChannelName = ""
            SFDS.SFC(i).SH_ChannelNum = ""
            SFDS.SFC(i).SH_EvenOdd = ""
            SFDS.SFC(i).SH_AB = ""
            SFDS.SFC(i).SH_TopBottom = ""
            SFDS.SFC(i).SH_AVG_Code = ""
            SFDS.SFC(i).SH_NoiseRMS_Code = ""
            SFDS.SFC(i).SH_NoisePKPK_Code = ""
            SFDS.SFC(i).SH_Min_Code = ""
            SFDS.SFC(i).SH_Max_Code = ""
            SFDS.SFC(i).SH_AVG_PPM = ""
            SFDS.SFC(i).SH_NoiseRMS_PPM = ""
            SFDS.SFC(i).SH_AVG_Code2 = ""
            SFDS.SFC(i).SH_NoiseRMS_Code2 = ""
            SFDS.SFC(i).SH_NoisePKPK_Code2 = ""
            SFDS.SFC(i).SH_Min_Code2 = ""
            SFDS.SFC(i).SH_Max_Code2 = ""
            SFDS.SFC(i).SH_AVG_PPM2 = ""
            SFDS.SFC(i).SH_NoiseRMS_PPM2 = ""
            SFDS.SFC(i).SH_FSpC = ""
            SFDS.SFC(i).SH_PercentErrorFromIdeal = ""
            SFDS.SFC(i).SH_ABMatch = ""
            SFDS.SFC(i).SH_CONVLowInt2 = ""
            SFDS.SFC(i).SH_CONVHighInt2 = ""
            SFDS.SFC(i).SH_CONVLowTime2 = ""
            SFDS.SFC(i).SH_CONVHighTime2 = ""
            SFDS.SFC(i).SH_CalculatedResult = ""
            SFDS.SFC(i).SH_NormalizedAVG_PPM = ""
            SFDS.SFC(i).SH_PPMperV_ToNextStep = ""
            SFDS.SFC(i).SH_PPMDiffFromEPFL = ""
            SFDS.SFC(i).SH_PercentRatioToLimit = ""
            SFDS.SFC(i).SH_ABS = ""
            SFDS.SFC(i).SH_REL = ""
        Next i
        Err = 0
        Return Err
    End Function

    ''' <summary>
    ''' The column order here must match WriteRowToSpotfireFile field for field, or values land
    ''' under the wrong titles. Output mode overwrites any existing file of that name. File number 1
    ''' is used and closed before returning.
    ''' </summary>
    Public Function StartNewSpotfireFile(ByVal FileName As String, Optional ByVal DataFileTypeVar As DataFileType = DataFileType.CSV) As Integer
        'creates a file and writes the first row of a Spotfire file with all the titles and on the 2nd row all the data types (which matter to Spotfire for reading in the data)
        Dim Err As Integer
        Err = -1
        On Error GoTo ErrExit
        Dim TitleString As String = "" 'used to hold list of titles for the names of each data column
        Dim DataTypeString As String = "" 'holds the datatypes for each column (Spotfire uses this to create the data sets)
        Dim DataSeparatorStr As String = "" 'is either , or tab (for getting it ready to for future expansions)

        If DataFileTypeVar = DataFileType.CSV Then DataSeparatorStr = "," 'for each data file type needs different delimiter
        If DataFileTypeVar = DataFileType.TAB Then DataSeparatorStr = vbTab 'for each data file type needs different delimiter
        ' Covers enum values outside CSV and TAB, e.g. a cast value of 3, which fall back to a
        ' comma.
        If DataSeparatorStr = "" Then DataSeparatorStr = "," 'if file type not listed, default to csv.

        'In the big data structure (SpotfireDataSet) there are column elements. Each column is a vector of data for ONE of the columns in the Spotfire data file (.csv, .tab, .txt).
        '   The columns need to be one of several datatype which Spotfire uses. These are typically, integers, strings, reals, date, time, and date/time.

        TitleString = TitleString & "Test Name" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Unit Name" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Channel Name" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Channel Number" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Even/Odd" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "A/B" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Top/Bottom (Die)" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Average [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise [RMS Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise [PKPK Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Min [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Max [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Average [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise [RMS PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Average 2 [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise 2 [RMS Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise 2 [PKPK Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Min 2 [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Max 2 [Codes]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Average 2 [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Noise 2 [RMS PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Desired Temperature" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured Temperature" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Full Scale Range" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Speed Mode" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Test Mode" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Full Scale [pC]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Error From Ideal [Percent]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "A-B Match [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Calculated Result [Base units]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Normalized Average [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Offset Change from this step to next step [PPM/V]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Difference from Curve to EPFL [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Ratio to Limit [Percent]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "ABS [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "REL [PPM]" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Ideal Vin" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured Vin" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Rin" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Csen" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Desired VSPA" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured VSPA" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured Ia" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Desired VSPD" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured VSPD" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Measured Id" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Date" & DataSeparatorStr
        DataTypeString = DataTypeString & "Date" & DataSeparatorStr

        TitleString = TitleString & "Time" & DataSeparatorStr
        DataTypeString = DataTypeString & "Time" & DataSeparatorStr

        TitleString = TitleString & "Master Clock Frequency" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CONV Low Int" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CONV High Int" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CONV Low Time" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CONV High Time" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CONV Average Frequency" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CONV Low Int 2" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CONV High Int 2" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CONV Low Time 2" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CONV High Time 2" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "CLK High" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CLK Low" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "CLK Frequency" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "Format (FPGA)" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Channel Count" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "DCLK High" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "DCLK Low" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "DCLK Frequency" & DataSeparatorStr
        DataTypeString = DataTypeString & "Real" & DataSeparatorStr

        TitleString = TitleString & "nDVALIDignores" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "nDVALIDread" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "DCLK Wait" & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Tester Type" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Daughter Card" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Firmware Version" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        TitleString = TitleString & "Software Build Number" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        ' Register titles are taken from the form labels at the moment the file is created. Label
        ' text must not contain the separator, or the title row gains extra columns. Only bits 15,
        ' 14, 13, 12, 8, 6, 5, 4 and 3 get columns, matching the SH_Bit fields.
        TitleString = TitleString & Main_Renamed.Bit15Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit14Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit13Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit12Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit8Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit6Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit5Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit4Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & Main_Renamed.Bit3Name.Text & DataSeparatorStr
        DataTypeString = DataTypeString & "Integer" & DataSeparatorStr

        TitleString = TitleString & "Lot Trace Code" & DataSeparatorStr
        DataTypeString = DataTypeString & "String" & DataSeparatorStr

        'create the new file by opening it
        FileOpen(1, FileName, OpenMode.Output, OpenAccess.Write)
        'write the titles in the first row
        PrintLine(1, TitleString)
        'write the datatypes in the second row
        PrintLine(1, DataTypeString)
        'close the file
        FileClose(1)
        Return 0
ErrExit:  'general error handling
        'close the file
        FileClose(1)
        Return Err
    End Function
    ''' <summary>
    ''' When FileAlreadyOpen is False, file #1 is opened in Output mode, which truncates it. The row
    ''' then becomes the file's only line. To add rows under a header written by
    ''' StartNewSpotfireFile, the caller opens the file and passes FileNum. FileName is only used
    ''' when FileAlreadyOpen is False, and FileNum only when it is True.
    ''' </summary>
    Public Function WriteRowToSpotfireFile(ByRef SFData As SpotfireColumns, ByVal FileAlreadyOpen As Boolean, Optional ByVal FileName As String = "", Optional ByVal FileNum As Integer = 1, Optional ByVal DataFileTypeVar As DataFileType = DataFileType.CSV) As Integer
        'SFData is one row of the SpotfireColumns structure
        Dim Err As Integer
        Err = 0
        Dim SFRowString As String = "" 'used for writting the current working row of data to file
        Dim DataSeparatorStr As String = "" 'is either , or tab (for getting it ready to for future expansions)
        If DataFileTypeVar = DataFileType.CSV Then
            DataSeparatorStr = "," 'for each data file type needs different delimiter
        ElseIf DataFileTypeVar = DataFileType.TAB Then
            DataSeparatorStr = vbTab 'for each data file type needs different delimiter
        Else
            DataSeparatorStr = "," 'default
        End If
        If FileAlreadyOpen = False Then FileOpen(1, FileName, OpenMode.Output, OpenAccess.Write) 'only open the file if you want to actually open the file in this function. 
        '/////////////////////
        'Columns as titled in StartNewSpotfireFile:
        '/////////////////////
        SFRowString = SFRowString & SFData.SH_TestName & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_UnitName & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_ChannelName & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_ChannelNum & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_EvenOdd & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_AB & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_TopBottom & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_AVG_Code & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoiseRMS_Code & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoisePKPK_Code & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Min_Code & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Max_Code & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_AVG_PPM & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoiseRMS_PPM & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_AVG_Code2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoiseRMS_Code2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoisePKPK_Code2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Min_Code2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Max_Code2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_AVG_PPM2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NoiseRMS_PPM2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DesiredTemperature & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_MeasuredTemperature & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_FSRange & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_SpeedMode & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_TestMode & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_FSpC & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_PercentErrorFromIdeal & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_ABMatch & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CalculatedResult & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_NormalizedAVG_PPM & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_PPMperV_ToNextStep & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_PPMDiffFromEPFL & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_PercentRatioToLimit & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_ABS & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_REL & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_IdealVin & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_MeasuredVin & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Rin & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Csen & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Desired_VSPA & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Measured_VSPA & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Measured_Ia & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Desired_VSPD & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Measured_VSPD & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Measured_Id & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Date & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Time & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_MCLKfreq & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVLowInt & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVHighInt & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVLowTime & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVHighTime & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVFreqAvg & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVLowInt2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVHighInt2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVLowTime2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CONVHighTime2 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CLKHigh & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CLKLow & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_CLKFreq & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_FormatFPGA & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_ChannelCount & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DCLKHigh & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DCLKLow & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DCLKFreq & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_nDVALIDignore & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_nDVALIDread & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DCLKWait & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_TesterType & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_DaughterCard & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_FirmwareVersion & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_SoftwareBuild & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit15 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit14 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit13 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit12 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit8 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit6 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit5 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit4 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_Bit3 & DataSeparatorStr
        SFRowString = SFRowString & SFData.SH_LotTraceCode & DataSeparatorStr
        'write the above string to the next line
        If FileAlreadyOpen = False Then PrintLine(1, SFRowString) Else PrintLine(FileNum, SFRowString)
        If FileAlreadyOpen = False Then FileClose(1)
        Return Err
    End Function
    ''' <summary>
    ''' No error handler. Any failed conversion of form text raises to the caller, and the only
    ''' value returned is 0. SFC must hold at least one element, since BeginRow is indexed even when
    ''' the range is empty.
    ''' </summary>
    Public Function FillStandardDataSFDS(ByRef SFDS As SpotfireDataSet, ByVal FillAllRows As Boolean, Optional ByVal StartRow As Long = 0, Optional ByVal EndRow As Long = 0) As Integer
        'See also FillSFDSReading() - fill struct with readings streaming from the dut
        'This function will fill the SFDS structure with data that is only determined at the time the Struct array is filled in.
        '   For example, the current Board number or Temperature or test condition
        '   This does NOT include data that may be read from the Unit (such as the # of bits). See FillSFDSReading for that.
        Dim Err As Integer
        Err = -1
        Dim BeginRow, FinalRow As Long
        ' If FillAllRows = True, then start at 0 and go to the max number of columns... ignore start and end row i/p
        If FillAllRows = True Then
            BeginRow = 0
            FinalRow = SFDS.SFC.Length - 1
        Else
            'Else StartRow to EndRow. Do a bit of error checking on the i/p ranges
            If StartRow < 0 Then
                BeginRow = 0
            ElseIf StartRow > SFDS.SFC.Length - 1 Then
                BeginRow = SFDS.SFC.Length - 1
            Else
                BeginRow = StartRow
            End If
            If EndRow < BeginRow Then
                FinalRow = BeginRow 'set Final row to BeginRow in the case where EndRow is less than StartRow
            ElseIf EndRow > SFDS.SFC.Length - 1 Then
                FinalRow = SFDS.SFC.Length - 1 'then have endrow go to the end of the SFDS array
            Else
                FinalRow = EndRow
            End If
        End If
        '/////////////////////
        '///Information read once for entire SFDS array (usually a struct vector (top to bottom))
        'Date and time measurement was started (like a daily number)
        SFDS.SFC(BeginRow).SH_Date = DateString
        SFDS.SFC(BeginRow).SH_Time = TimeString
        'Initialize temperatures - to be updated later...
        SFDS.SFC(BeginRow).SH_DesiredTemperature = 25 'assuming test were done at stable room temperature
        SFDS.SFC(BeginRow).SH_MeasuredTemperature = 25 'assuming test were done at stable room temperature

        '/////////////////////
        '///Repeated information for each line of SFDS. Filling in once and then copies of this row to the rest of the SFDS array (top to bottom)
        Dim FullScaleSetting As Integer
        Dim TestTypeCode As Integer
        Dim ii As Long

        ' Every row gets the same settings. The form is read again on each pass, so the values are
        ' whatever the controls hold during this loop.
        For ii = BeginRow To FinalRow
            SFDS.SFC(ii).SH_TestName = SpotfireFeatures.SFTestName.Text
            SFDS.SFC(ii).SH_Date = SFDS.SFC(BeginRow).SH_Date 'copy values from first entry (above) to all the rest of struct
            SFDS.SFC(ii).SH_Time = SFDS.SFC(BeginRow).SH_Time 'copy values from first entry (above) to all the rest of struct
            SFDS.SFC(ii).SH_DesiredTemperature = SFDS.SFC(BeginRow).SH_DesiredTemperature  'copy values from first entry (above) to all the rest of struct
            SFDS.SFC(ii).SH_MeasuredTemperature = SFDS.SFC(BeginRow).SH_MeasuredTemperature 'copy values from first entry (above) to all the rest of struct

            FullScaleSetting = CInt(Main_Renamed.Bit11Text.Text) * 4 + CInt(Main_Renamed.Bit10Text.Text) * 2 + CInt(Main_Renamed.Bit9Text.Text) 'FS Range - Bits 9-11
            If FullScaleSetting > 0 Then
                SFDS.SFC(ii).SH_FSRange = FullScaleSetting & " - " & FullScaleSetting * 50 & "pC"
            Else
                SFDS.SFC(ii).SH_FSRange = "0 - 12pC"
            End If
            If Main_Renamed.Bit7Text.Text = "0" Then
                SFDS.SFC(ii).SH_SpeedMode = "Low Speed"
            Else
                SFDS.SFC(ii).SH_SpeedMode = "High Speed"
            End If
            'Test Mode - Bits 0-2
            TestTypeCode = CInt(Main_Renamed.Bit2Text.Text) * 4 + CInt(Main_Renamed.Bit1Text.Text) * 2 + CInt(Main_Renamed.Bit0Text.Text)
            If TestTypeCode = 0 Then
                SFDS.SFC(ii).SH_TestMode = "TM0 - Normal Mode"
            ElseIf TestTypeCode = 1 Then
                SFDS.SFC(ii).SH_TestMode = "TM1 - Test (no caps)"
            ElseIf TestTypeCode = 2 Then
                SFDS.SFC(ii).SH_TestMode = "TM2 - Read SREG Mode"
            ElseIf TestTypeCode = 3 Then
                SFDS.SFC(ii).SH_TestMode = "TM3 - Trim Mode"
            ElseIf TestTypeCode = 4 Then
                SFDS.SFC(ii).SH_TestMode = "TM4 - FTM/Vector"
            ElseIf TestTypeCode = 5 Then
                SFDS.SFC(ii).SH_TestMode = "TM5 - Modeval"
            ElseIf TestTypeCode = 6 Then
                SFDS.SFC(ii).SH_TestMode = "TM6 - Test (35pF caps)"
            ElseIf TestTypeCode = 7 Then
                SFDS.SFC(ii).SH_TestMode = "TM7 - SREG Mode"
            Else
                SFDS.SFC(ii).SH_TestMode = "TM" & TestTypeCode & " - " & "Unknown"
            End If

            '/////////////////////
            '///Timing information - related to Main board going to Board
            SFDS.SFC(ii).SH_MCLKfreq = 1000000 * Main_Renamed.MasterClkFreq.Text 'this should be a measured quantity (from Frequency counter)
            SFDS.SFC(ii).SH_CONVLowInt = 1 * Main_Renamed.ConvLowInt.Text
            SFDS.SFC(ii).SH_CONVHighInt = 1 * Main_Renamed.ConvHighInt.Text
            ' Divides the count by the master clock in Hz. For example, ConvLowInt 1000 with
            ' MasterClkFreq 10 gives 1000 / 10000000 = 0.0001. A master clock of 0 gives Infinity
            ' or NaN in Double arithmetic, not an exception.
            SFDS.SFC(ii).SH_CONVLowTime = CDbl(Main_Renamed.ConvLowInt.Text) / (1000000 * CDbl(Main_Renamed.MasterClkFreq.Text))
            SFDS.SFC(ii).SH_CONVHighTime = CDbl(Main_Renamed.ConvHighInt.Text) / (1000000 * CDbl(Main_Renamed.MasterClkFreq.Text))
            SFDS.SFC(ii).SH_CONVFreqAvg = Left(Right(Main_Renamed.ConvSampleFreq.Text, Len(Main_Renamed.ConvSampleFreq.Text) - 4), Len(Main_Renamed.ConvSampleFreq.Text) - 8) 'Convert from the string that looks like this   CONV Frequency (Not Measured):   500.0kHz
            SFDS.SFC(ii).SH_CLKHigh = 1 * Main_Renamed.ClkCountHigh.Text
            SFDS.SFC(ii).SH_CLKLow = 1 * Main_Renamed.ClkCountLow.Text
            SFDS.SFC(ii).SH_CLKFreq = Left(Main_Renamed.CLKfreq.Text, Len(Main_Renamed.CLKfreq.Text) - 4) 'convert from the '#MHz' format
            SFDS.SFC(ii).SH_FormatFPGA = Left(Main_Renamed.FormatCombo.SelectedItem.ToString, Len(Main_Renamed.FormatCombo.SelectedItem.ToString) - 4)
            SFDS.SFC(ii).SH_ChannelCount = CInt(Main_Renamed.ChannelCount.SelectedItem.ToString)
            SFDS.SFC(ii).SH_DCLKHigh = 1 * Main_Renamed.DclkHigh.Text
            SFDS.SFC(ii).SH_DCLKLow = 1 * Main_Renamed.DclkLow.Text
            SFDS.SFC(ii).SH_DCLKFreq = Left(Main_Renamed.DCLKfreq.Text, Len(Main_Renamed.DCLKfreq.Text) - 4) 'convert from the '#MHz' format
            SFDS.SFC(ii).SH_nDVALIDignore = CInt(Main_Renamed.nDvalidIgnore.Text)
            SFDS.SFC(ii).SH_nDVALIDread = CInt(Main_Renamed.nDvalidRead.Text)
            SFDS.SFC(ii).SH_DCLKWait = CInt(Main_Renamed.DclkWait.Text)


            '/////////////////////
            '///Specifics about this test
            SFDS.SFC(ii).SH_TesterType = SpotfireFeatures.SFTesterType.Text 'select from pulldown box, not entered here
            'pulled from the Main_Renamed form's combo box that determines the board
            SFDS.SFC(ii).SH_DaughterCard = VB6.GetItemString(Main_Renamed.DaughterCardCombo, Main_Renamed.DaughterCardCombo.SelectedIndex)
            SFDS.SFC(ii).SH_FirmwareVersion = Main_Renamed.FirmwareVersion
            SFDS.SFC(ii).SH_SoftwareBuild = Application.ProductVersion
            'Add in programmable features:
            SFDS.SFC(ii).SH_Bit15 = CInt(Main_Renamed.Bit15Text.Text)
            SFDS.SFC(ii).SH_Bit14 = CInt(Main_Renamed.Bit14Text.Text)
            SFDS.SFC(ii).SH_Bit13 = CInt(Main_Renamed.Bit13Text.Text)
            SFDS.SFC(ii).SH_Bit12 = CInt(Main_Renamed.Bit12Text.Text)
            SFDS.SFC(ii).SH_Bit8 = CInt(Main_Renamed.Bit8Text.Text)
            SFDS.SFC(ii).SH_Bit6 = CInt(Main_Renamed.Bit6Text.Text)
            SFDS.SFC(ii).SH_Bit5 = CInt(Main_Renamed.Bit5Text.Text)
            SFDS.SFC(ii).SH_Bit4 = CInt(Main_Renamed.Bit4Text.Text)
            SFDS.SFC(ii).SH_Bit3 = CInt(Main_Renamed.Bit3Text.Text)
            'Add in Instrument Data
            SFDS.SFC(ii).SH_IdealVin = Instruments.Calvirel01Vtext.Text
            SFDS.SFC(ii).SH_MeasuredVin = Instruments.HP3458A01MeasureText.Text
            SFDS.SFC(ii).SH_Rin = Main_Renamed.RinText.Text 'not measured yet. Rin is dependent on input voltage
            SFDS.SFC(ii).SH_Csen = Main_Renamed.CsenText.Text
            'Add in power supply data
            SFDS.SFC(ii).SH_Desired_VSPA = Instruments.HPE3631A01Setp6Vtext.Text 'entered desired
            SFDS.SFC(ii).SH_Measured_VSPA = Instruments.HPE3631A01Measp6Vtext.Text
            SFDS.SFC(ii).SH_Measured_Ia = Instruments.HPE3631A01Measp6Itext.Text
            SFDS.SFC(ii).SH_Desired_VSPD = Instruments.HPE3631A01Setp25Vtext.Text
            SFDS.SFC(ii).SH_Measured_VSPD = Instruments.HPE3631A01Measp25Vtext.Text
            SFDS.SFC(ii).SH_Measured_Id = Instruments.HPE3631A01Measp25Itext.Text
            'entered by the user
            SFDS.SFC(ii).SH_LotTraceCode = SpotfireFeatures.SFLotTraceCode.Text

        Next ii

        Err = 0
        Return Err
    End Function

    ''' <summary>
    ''' Row i of SFC is filled from ddcData(i - StartRow). Rows outside StartRow to StartRow +
    ''' NumDataSets - 1 are left untouched. The only values returned are -1 (range check fails,
    ''' nothing written) or 0. Other failures raise to the caller.
    ''' </summary>
    Public Function FillSFDSReading(ByRef SFDS As SpotfireDataSet, Optional ByVal StartRow As Long = 0) As Integer
        'reads the info out of the existing ddc data classes and columns
        'should get most of it from ddcdata() - for all the readings
        'this function - read just the var that can/do change with each conversion. Can have multiple conversions (gain steps) with a single sweep
        Dim Err As Integer
        Dim NumbersInFileName As Integer

        Err = -1
        'begin filling SFDS at StartRow
        If StartRow + DataManagement.NumDataSets - 1 > SFDS.SFC.Length - 1 Then
            ' For example, with 512 elements and 512 data sets, StartRow 0 passes the check and
            ' StartRow 1 does not.
            Return Err 'startrow plus numdatasets must be less than the end of SFDS
        End If
        'Fill in data for each row
        Dim i As Long
        For i = StartRow To StartRow + DataManagement.NumDataSets - 1

            SFDS.SFC(i).SH_UnitName = Main_Renamed.UnitNumberText.Text
            SFDS.SFC(i).SH_ChannelName = DataManagement.ddcData(i - StartRow).Name
            'Channel names are listed as 01A 01B, 02A, etc - add the leading zero
            If DataManagement.NumDataSets >= 10 Then
                If Len(SFDS.SFC(i).SH_ChannelName) = 2 Then SFDS.SFC(i).SH_ChannelName = "0" & SFDS.SFC(i).SH_ChannelName
            End If
            If DataManagement.NumDataSets >= 100 Then
                If Len(SFDS.SFC(i).SH_ChannelName) = 3 Then SFDS.SFC(i).SH_ChannelName = "0" & SFDS.SFC(i).SH_ChannelName
            End If
            If DataManagement.NumDataSets >= 1000 Then
                If Len(SFDS.SFC(i).SH_ChannelName) = 4 Then SFDS.SFC(i).SH_ChannelName = "0" & SFDS.SFC(i).SH_ChannelName
            End If

            ' The name must be digits followed by exactly one suffix character, e.g. "12B" gives
            ' 12, Even and "B". An empty name makes Left's length -1 and a non-numeric prefix
            ' fails CInt. Either way the exception reaches the caller, since there is no handler.
            NumbersInFileName = CInt(Left(DataManagement.ddcData(i - StartRow).Name, Len(DataManagement.ddcData(i - StartRow).Name) - 1))
            SFDS.SFC(i).SH_ChannelNum = NumbersInFileName
            If NumbersInFileName Mod 2 = 0 Then
                SFDS.SFC(i).SH_EvenOdd = "Even"
            Else
                SFDS.SFC(i).SH_EvenOdd = "Odd"
            End If
            SFDS.SFC(i).SH_AB = Right(DataManagement.ddcData(i - StartRow).Name, 1)
            ' Top/Bottom is only set for 128 or more data sets. A channel is "Top" when its number
            ' is a multiple of 64 or above 32. So 0, 33 and 64 give Top, while 5 and 32 give
            ' Bottom.
            If NumDataSets >= 128 Then
                If NumbersInFileName Mod 64 = 0 Or NumbersInFileName > 32 Then
                    SFDS.SFC(i).SH_TopBottom = "Top"
                Else
                    SFDS.SFC(i).SH_TopBottom = "Bottom"
                End If
            Else
                SFDS.SFC(i).SH_TopBottom = "Indeterminable"
            End If
            SFDS.SFC(i).SH_AVG_Code = CStr(DataManagement.ddcData(i - StartRow).Yavg)
            SFDS.SFC(i).SH_NoiseRMS_Code = CStr(DataManagement.ddcData(i - StartRow).Yrms)
            SFDS.SFC(i).SH_NoisePKPK_Code = CStr(DataManagement.ddcData(i - StartRow).Yp2p)
            SFDS.SFC(i).SH_Min_Code = CStr(DataManagement.ddcData(i - StartRow).Ymin)
            SFDS.SFC(i).SH_Max_Code = CStr(DataManagement.ddcData(i - StartRow).Ymax)
            ' Code to PPM: (Yavg - Ycal) / (2^20 - Ycal - 1) * 10^6, which measures the average
            ' against the span from Ycal up to the top 20-bit code. For example, Ycal 4096 and
            ' Yavg 528384 give 524288 / 1044479, about 501961 PPM. A Ycal of 2^20 - 1 makes the
            ' divisor zero and gives an Infinity or NaN string, not an error.
            SFDS.SFC(i).SH_AVG_PPM = CStr((DataManagement.ddcData(i - StartRow).Yavg - DataManagement.ddcData(i - StartRow).Ycal) / ((2 ^ 20) - DataManagement.ddcData(i - StartRow).Ycal - 1) * 10 ^ 6) 'code to ppm conversion
            ' Noise uses the same span but no offset is taken off. For example, Yrms 10 with Ycal
            ' 4096 gives 10 / 1044479 * 10^6, about 9.574 PPM.
            SFDS.SFC(i).SH_NoiseRMS_PPM = CStr(DataManagement.ddcData(i - StartRow).Yrms / ((2 ^ 20) - DataManagement.ddcData(i - StartRow).Ycal - 1) * 10 ^ 6)

        Next i
        Err = 0
        Return Err
    End Function
    ''' <summary>
    ''' Fills only the second-reading fields and leaves every other field of each row as it was. To
    ''' pair the two readings per channel, use the same StartRow as FillSFDSReading and the same
    ''' ddcData channel order.
    ''' </summary>
    Public Function FillSFDSReading2(ByRef SFDS As SpotfireDataSet, Optional ByVal StartRow As Long = 0) As Integer
        'reads the info out of the existing ddc data classes and columns
        'should get most of it from ddcdata() - for all the readings
        'this function - read just the var that can/do change with each conversion. Can have multiple conversions (gain steps) with a single sweep
        Dim Err As Integer

        Err = -1
        'begin filling SFDS at StartRow
        If StartRow + DataManagement.NumDataSets - 1 > SFDS.SFC.Length - 1 Then
            Return Err 'startrow plus numdatasets must be less than the end of SFDS
        End If
        'Fill in data for each row
        Dim i As Long
        For i = StartRow To StartRow + DataManagement.NumDataSets - 1
            ' CONV settings are read at the time of this second reading, so changes made between
            ' the readings show up here.
            SFDS.SFC(i).SH_CONVLowInt2 = 1 * Main_Renamed.ConvLowInt.Text
            SFDS.SFC(i).SH_CONVHighInt2 = 1 * Main_Renamed.ConvHighInt.Text
            SFDS.SFC(i).SH_CONVLowTime2 = CDbl(Main_Renamed.ConvLowInt.Text) / (1000000 * CDbl(Main_Renamed.MasterClkFreq.Text))
            SFDS.SFC(i).SH_CONVHighTime2 = CDbl(Main_Renamed.ConvHighInt.Text) / (1000000 * CDbl(Main_Renamed.MasterClkFreq.Text))
            SFDS.SFC(i).SH_AVG_Code2 = CStr(DataManagement.ddcData(i - StartRow).Yavg)
            SFDS.SFC(i).SH_NoiseRMS_Code2 = CStr(DataManagement.ddcData(i - StartRow).Yrms)
            SFDS.SFC(i).SH_NoisePKPK_Code2 = CStr(DataManagement.ddcData(i - StartRow).Yp2p)
            SFDS.SFC(i).SH_Min_Code2 = CStr(DataManagement.ddcData(i - StartRow).Ymin)
            SFDS.SFC(i).SH_Max_Code2 = CStr(DataManagement.ddcData(i - StartRow).Ymax)
            SFDS.SFC(i).SH_AVG_PPM2 = CStr((DataManagement.ddcData(i - StartRow).Yavg - DataManagement.ddcData(i - StartRow).Ycal) / ((2 ^ 20) - _
                               DataManagement.ddcData(i - StartRow).Ycal - 1) * 10 ^ 6) 'code to ppm conversion
            SFDS.SFC(i).SH_NoiseRMS_PPM2 = CStr(DataManagement.ddcData(i - StartRow).Yrms / ((2 ^ 20) - DataManagement.ddcData(i - StartRow).Ycal - 1) * 10 ^ 6)

        Next i
        Err = 0
        Return Err
    End Function

End Module
