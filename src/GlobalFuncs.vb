' Shared helper routines called from the main form's code, in four groups: text conversions
' (spreadsheet A1 addresses, error-number messages, file-name timestamps, binary and hex digits),
' email sending, and snapshot handling for the register settings shown on the form Main_Renamed.
' The snapshot functions copy the form's controls into slot arrays StoreCFG and StoreFPGA, then
' later compare against or restore from the same slot index. So a Store call for a given index
' must come before the Compare or Restore call that reads it. Smart_WriteVerfCFGFast_Click
' repeatedly runs the form's own write handler and judges each attempt by the colour the form
' leaves on its bit text boxes.
Imports System.Net
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module GlobalFuncs
#Region " Operations in Excel Sheets "
    ''' <summary>
    ''' Builds an A1-style address for a sheet limited to 256 columns (A..IV) and 65536 rows,
    ''' returning "" when any supplied coordinate is out of range. Row2 and Col2 use -1 to mean "not
    ''' given", and the two Whole flags turn the result into row-only or column-only forms.
    ''' </summary>
    Function XLCl2Rng(ByVal Row1 As Long, ByVal Col1 As Long, Optional ByVal Row2 As Long = -1, _
                        Optional ByVal Col2 As Long = -1, Optional ByVal WholeRows As Boolean = False, _
                        Optional ByVal WholeCols As Boolean = False) As String
        Dim Col1Letter As String
        Dim Col2Letter As String
        Dim y As Long
        Dim sReturn As String
        sReturn = ""
        Col1Letter = ""
        Col2Letter = ""
        ' Both flags together bypass all validation and conversion, so every coordinate passed in
        ' is ignored and the whole sheet's columns are returned.
        If WholeCols And WholeRows Then
            sReturn = "A:IV"
            GoTo End_XLCl2Rng
        End If
        ' Every failed bound check jumps straight to the exit with sReturn still "", so callers
        ' must treat an empty string as the rejection signal.
        If Row1 < 1 Or Row1 > 65536 Then GoTo End_XLCl2Rng
        If Col1 < 1 Or Col1 > 256 Then GoTo End_XLCl2Rng
        If Row2 <> -1 Then
            If (Row2 < 1 Or Row2 > 65536) Then GoTo End_XLCl2Rng
        End If
        If Col2 <> -1 Then
            If (Col2 < 1 Or Col2 > 256) Then GoTo End_XLCl2Rng
        End If
        ' y is the zero-based block of 26 columns that Col1 falls in. (Col1 - 1) / 26 - y is the
        ' fractional part, and times 26 it gives back the remainder 0..25; adding 65 turns that
        ' into a letter. Example Col1 = 52: y = 1, 51/26 - 1 = 25/26, 26 * 25/26 = 25, CInt rounds
        ' away any floating error, Chr(90) = "Z", so the result is "AZ".
        y = CInt(Math.Floor((Col1 - 1) / 26))
        ' Columns 1..26 map directly to one letter: 1 + 64 gives "A", 26 + 64 gives "Z".
        If Col1 <= 26 Then
            Col1Letter = Chr(Col1 + 64)
        ElseIf Col1 >= 27 And Col1 <= 52 Then
            ' Each ElseIf band covers 26 columns and fixes the first letter by hand: 27..52 start
            ' with "A", 53..78 with "B", and so on up to "H" for 209..234.
            Col1Letter = "A" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 53 And Col1 <= 78 Then
            Col1Letter = "B" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 79 And Col1 <= 104 Then
            Col1Letter = "C" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 105 And Col1 <= 130 Then
            Col1Letter = "D" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 131 And Col1 <= 156 Then
            Col1Letter = "E" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 157 And Col1 <= 182 Then
            Col1Letter = "F" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 183 And Col1 <= 208 Then
            Col1Letter = "G" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        ElseIf Col1 >= 209 And Col1 <= 234 Then
            Col1Letter = "H" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        Else
            ' Only 235..256 can reach this branch, because validation already capped Col1 at 256.
            ' Example 256: y = 9, the remainder is 21, Chr(86) = "V", giving "IV".
            Col1Letter = "I" & Chr(CInt(26 * ((Col1 - 1) / 26 - y)) + 64 + 1)
        End If
        ' The second column goes through the same band scheme only when it was supplied; otherwise
        ' Col2Letter stays "".
        If Col2 <> -1 Then
            y = CInt(Math.Floor((Col2 - 1) / 26))
            If Col2 <= 26 Then
                Col2Letter = Chr(Col2 + 64)
            ElseIf Col2 >= 27 And Col2 <= 52 Then
                Col2Letter = "A" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 53 And Col2 <= 78 Then
                Col2Letter = "B" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 79 And Col2 <= 104 Then
                Col2Letter = "C" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 105 And Col2 <= 130 Then
                Col2Letter = "D" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 131 And Col2 <= 156 Then
                Col2Letter = "E" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 157 And Col2 <= 182 Then
                Col2Letter = "F" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 183 And Col2 <= 208 Then
                Col2Letter = "G" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            ElseIf Col2 >= 209 And Col2 <= 234 Then
                Col2Letter = "H" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            Else
                Col2Letter = "I" & Chr(CInt(26 * ((Col2 - 1) / 26 - y)) + 64 + 1)
            End If
        End If
        ' Single-cell shapes for row 3, column 2: plain gives "B3", WholeRows gives "3:3",
        ' WholeCols gives "B:B".
        If Row2 = -1 And Col2 = -1 Then
            If Not WholeCols And Not WholeRows Then
                sReturn = Col1Letter & Format(Row1, "0")
            ElseIf Not WholeCols And WholeRows Then
                sReturn = Format(Row1, "0") & ":" & Format(Row1, "0")
            ElseIf WholeCols And Not WholeRows Then
                sReturn = Col1Letter & ":" & Col1Letter
            End If
        Else
            ' Two-corner shapes for (1, 1, 10, 28): plain gives "A1:AB10" (Col2 = 28 has y = 1 and
            ' remainder 1, so "B" after "A"). WholeRows gives "1:10", and WholeCols gives "A:AB".
            If Not WholeCols And Not WholeRows Then
                sReturn = Col1Letter & Format(Row1, "0") & ":" & Col2Letter & Format(Row2, "0")
            ElseIf Not WholeCols And WholeRows Then
                sReturn = Format(Row1, "0") & ":" & Format(Row2, "0")
            ElseIf WholeCols And Not WholeRows Then
                sReturn = Col1Letter & ":" & Col2Letter
            End If
        End If
' Shared landing point for the early validation exits and the normal path, so sReturn holds
' whatever was built, or "" on rejection.
End_XLCl2Rng:
        Return sReturn
    End Function
#End Region ' Operations in Excel Sheets 

    ''' <summary>
    ''' Turns a classic VB runtime error number into a fixed "Error n: text" message. ErrNum
    ''' defaults to 0, which yields "Error 0: No error", and numbers not in the table get a generic
    ''' unknown-error text.
    ''' </summary>
    Function GetErrMsgTxt(Optional ByVal ErrNum As Integer = 0) As String
        Dim ErrMessage As String
        ' Any exception raised while building the text lands on the handler at the end, which
        ' returns a fixed fallback message instead of letting the exception escape.
        On Error GoTo GetErrMsgTxt_Error
        ' This placeholder never survives, because the Select below assigns ErrMessage in every
        ' case, including Case Else.
        ErrMessage = "Error " & Str(ErrNum) & ": Unknown Error"
        Select Case ErrNum
            Case 0 : ErrMessage = "Error 0: No error"
            Case 3 : ErrMessage = "Error 3: Return without GoSub (obsolete, no longer used)"
            Case 5 : ErrMessage = "Error 5: Procedure call or argument is not valid (Visual Basic)"
            Case 6 : ErrMessage = "Error 6: Overflow (Visual Basic Error) or (Visual Basic Run-Time Error)"
            Case 7 : ErrMessage = "Error 7: Out of memory (Visual Basic Compiler Error)" & _
                     "or (Visual Basic Run-Time Error)"
            Case 9 : ErrMessage = "Error 9: Subscript out of range (Visual Basic)"
            Case 10 : ErrMessage = "Error 10: This array is fixed or temporarily locked (Visual Basic)"
            Case 11 : ErrMessage = "Error 11: Division by zero (Visual Basic Run-Time Error)"
            Case 13 : ErrMessage = "Error 13: Type mismatch (Visual Basic)"
            Case 14 : ErrMessage = "Error 14: Out of string space (Visual Basic)"
            Case 16 : ErrMessage = "Error 16: Expression too complex"
            Case 17 : ErrMessage = "Error 17: Can't perform requested operation (Visual Basic)"
            Case 18 : ErrMessage = "Error 18: User interrupt occurred"
            Case 20 : ErrMessage = "Error 20: Resume without error"
            Case 28 : ErrMessage = "Error 28: Out of stack space (Visual Basic)"
            Case 35 : ErrMessage = "Error 35: Sub or Function not defined (Visual Basic)"
            Case 47 : ErrMessage = "Error 47: Too many DLL application clients "
            Case 48 : ErrMessage = "Error 48: Error in loading DLL (Visual Basic)"
            Case 49 : ErrMessage = "Error 49: Bad DLL calling convention"
            Case 51 : ErrMessage = "Error 51: Internal error (Visual Basic)"
            Case 52 : ErrMessage = "Error 52: Bad file name or number"
            Case 53 : ErrMessage = "Error 53: File not found (Visual Basic Run-Time Error)"
            Case 54 : ErrMessage = "Error 54: Bad file mode"
            Case 55 : ErrMessage = "Error 55: File already open"
            Case 57 : ErrMessage = "Error 57: Device I/O error"
            Case 58 : ErrMessage = "Error 58: File already exists"
            Case 59 : ErrMessage = "Error 59: Bad record length"
            Case 61 : ErrMessage = "Error 61: Disk full (Visual Basic)"
            Case 62 : ErrMessage = "Error 62: Input past end of file"
            Case 63 : ErrMessage = "Error 63: Bad record number"
            Case 67 : ErrMessage = "Error 67: Too many files"
            Case 68 : ErrMessage = "Error 68: Device unavailable"
            Case 70 : ErrMessage = "Error 70: Permission denied (Visual Basic)"
            Case 71 : ErrMessage = "Error 71: Disk not ready"
            Case 74 : ErrMessage = "Error 74: Cannot rename with different drive"
            Case 75 : ErrMessage = "Error 75: Path/File access error"
            Case 76 : ErrMessage = "Error 76: Path not found"
            Case 91 : ErrMessage = "Error 91: Object variable or With block variable not set"
            Case 92 : ErrMessage = "Error 92: For loop not initialized (Visual Basic)"
            Case 93 : ErrMessage = "Error 93: Invalid pattern string"
            Case 94 : ErrMessage = "Error 94: Invalid use of Null (obsolete, no longer used)"
            Case 95 : ErrMessage = "Error 95: Application-defined or object-defined error"
            Case 96 : ErrMessage = "Error 96: Unable to sink events of object because the object" & _
                                   " is already firing events to the maximum number of event" & _
                                   " receivers it supports"
            Case 97 : ErrMessage = "Error 97: Cannot call friend function on object which is not" & _
                                   " an instance of defining class"
            Case 98 : ErrMessage = "Error 98: A property or method call cannot include a reference" & _
                                   " to a private object, either as an argument or as a return value"
            Case 100 : ErrMessage = "Error 100: Class '<classname>' does not implement the" & _
                                    " System.Collections.ICollection interface"
            Case 298 : ErrMessage = "Error 298: System resource or DLL could not be loaded"
            Case 320 : ErrMessage = "Error 320: Cannot use character device names in specified " & _
                                    "file names"
            Case 321 : ErrMessage = "Error 321: File format not valid"
            Case 322 : ErrMessage = "Error 322: Can't create necessary temporary file"
            Case 325 : ErrMessage = "Error 325: Format not valid in resource file"
            Case 327 : ErrMessage = "Error 327: Data value named not found"
            Case 328 : ErrMessage = "Error 328: Illegal parameter; can't write arrays"
            Case 335 : ErrMessage = "Error 335: Could not access system registry"
            Case 336 : ErrMessage = "Error 336: ActiveX component not correctly registered"
            Case 337 : ErrMessage = "Error 337: ActiveX Component not found"
            Case 338 : ErrMessage = "Error 338: ActiveX Component did not run correctly"
            Case 360 : ErrMessage = "Error 360: Object already loaded"
            Case 361 : ErrMessage = "Error 361: Can't load or unload this object"
            Case 363 : ErrMessage = "Error 363: ActiveX Control specified not found"
            Case 364 : ErrMessage = "Error 364: Object was unloaded"
            Case 365 : ErrMessage = "Error 365: Unable to unload within this context"
            Case 368 : ErrMessage = "Error 368: The specified file is out of date"
            Case 371 : ErrMessage = "Error 371: The specified object can't be used as an owner form for Show"
            Case 380 : ErrMessage = "Error 380: Property value is not valid"
            Case 381 : ErrMessage = "Error 381: Property array index is not valid"
            Case 382 : ErrMessage = "Error 382: Set not supported at run time"
            Case 383 : ErrMessage = "Error 383: Set not supported (read-only property)"
            Case 385 : ErrMessage = "Error 385: Need property array index"
            Case 387 : ErrMessage = "Error 387: Set not permitted"
            Case 393 : ErrMessage = "Error 393: Get not supported at run time"
            Case 394 : ErrMessage = "Error 394: Get not supported (write-only property)"
            Case 400 : ErrMessage = "Error 400: Form already displayed; can't show modally"
            Case 402 : ErrMessage = "Error 402: Code must close topmost modal form first"
            Case 422 : ErrMessage = "Error 422: Property not found"
            Case 423 : ErrMessage = "Error 423: Property or method not found"
            Case 424 : ErrMessage = "Error 424: Object required (Visual Basic)"
            Case 429 : ErrMessage = "Error 429: Cannot create ActiveX Component"
            Case 430 : ErrMessage = "Error 430: Class does not support Automation or " & _
                "does not support expected interface"
            Case 432 : ErrMessage = "Error 432: File name or class name not found during Automation" & _
                                    " operation (Visual Basic)"
            Case 438 : ErrMessage = "Error 438: Object doesn't support this property or method" & _
                                    " (Visual Basic)"
            Case 440 : ErrMessage = "Error 440: Automation error"
            Case 442 : ErrMessage = "Error 442: Connection to type library or object library for" & _
                                    " remote process has been lost"
            Case 443 : ErrMessage = "Error 443: Automation object does not have a default value"
            Case 445 : ErrMessage = "Error 445: Object doesn't support this action (Visual Basic)"
            Case 446 : ErrMessage = "Error 446: Object doesn't support named arguments"
            Case 447 : ErrMessage = "Error 447: Object doesn't support current locale setting (Visual Basic)"
            Case 448 : ErrMessage = "Error 448: Named argument not found (Visual Basic)"
            Case 449 : ErrMessage = "Error 449: Argument not optional (Visual Basic)"
            Case 450 : ErrMessage = "Error 450: Wrong number of arguments or property assignment" & _
                                    " not valid"
            Case 451 : ErrMessage = "Error 451: Property let procedure not defined and property" & _
                                    " get procedure did not return an object"
            Case 452 : ErrMessage = "Error 452: Ordinal is not valid"
            Case 453 : ErrMessage = "Error 453: Specified DLL function not found"
            Case 454 : ErrMessage = "Error 454: Code resource not found"
            Case 455 : ErrMessage = "Error 455: Code resource lock error"
            Case 457 : ErrMessage = "Error 457: This key is already associated with an element" & _
                                    " of this collection"
            Case 458 : ErrMessage = "Error 458: Variable uses an Automation type not supported" & _
                                    " in Visual Basic"
            Case 459 : ErrMessage = "Error 459: Object or class does not support the set of events"
            Case 460 : ErrMessage = "Error 460: Clipboard format is not valid"
            Case 461 : ErrMessage = "Error 461: Method or data member not found"
            Case 462 : ErrMessage = "Error 462: The remote server machine does not exist or is" & _
                                    " unavailable (Visual Basic)"
            Case 463 : ErrMessage = "Error 463: Class not registered on local machine"
            Case 481 : ErrMessage = "Error 481: Picture is not valid"
            Case 482 : ErrMessage = "Error 482: Printer error"
            Case 735 : ErrMessage = "Error 735: Cannot save file to TEMP"
            Case 744 : ErrMessage = "Error 744: Search text not found"
            Case 746 : ErrMessage = "Error 746: Replacements too long"
            Case 999 : ErrMessage = "Error 999: Stop statement encountered"
            Case 32755 : ErrMessage = "Error 32755: Load data cancelled ???"
            Case 32768 : ErrMessage = "Error 32768: Feature not yet implemented"
            ' Uses & rather than Str, so no leading space is inserted before the number: 1234
            ' becomes "Error 1234: Unknown error occurred".
            Case Else : ErrMessage = "Error " & ErrNum & ": Unknown error occurred"
        End Select
        ' The result is assigned before the exit label; that label only leaves the function, so
        ' normal flow never reaches the error handler below it.
        GetErrMsgTxt = ErrMessage
ErrHandler_Exit:
        Exit Function
' Reached only through the On Error jump above.
GetErrMsgTxt_Error:
        GetErrMsgTxt = "Error in GetErrMsgTxt (too?)"
        Exit Function
    End Function

    'Function FSTimeStamp()
    '   Used to create a time stamp for use in file names.
    Function FSTimeStamp() As String
        ' d and m receive the 1-based positions of the first and the last separator found by the
        ' scans below. They are reset and reused for the date and then for the time.
        Dim d As Integer
        Dim m As Integer
        Dim s As String
        Dim ts As String
        Dim yyyy As String
        Dim dd As String
        Dim mm As String
        Dim st As Integer
        Dim hh As String
        Dim Min As String
        Dim Sec As String

        FSTimeStamp = ""
        ' Any runtime failure while slicing the date or time strings sends control to the handler,
        ' which returns the literal "FSTimeStamp_Error" instead of a stamp. Callers building file
        ' names receive that text unchanged.
        On Error GoTo FSTimeStamp_Error
        s = ""
        ts = ""

        d = 0
        m = 0
        ' Left(Right(s, Len(s) - st), 1) is the character at zero-based index st. The first dash
        ' sets d because both counters are still 0, and every later dash overwrites m, so m ends
        ' at the last dash. For DateString in MM-dd-yyyy shape the dashes sit at indexes 2 and 5,
        ' giving d = 3 and m = 6.
        For st = 0 To Len(DateString) - 1
            If Left(Right(DateString, Len(DateString) - st), 1) = "-" Then
                If d = 0 And m = 0 Then
                    d = st + 1
                Else
                    m = st + 1
                End If
            End If
        Next
        ' With d = 3 and m = 6: the month is Left(s, 2), the day is Right(Left(s, 5), 2) (the text
        ' between the dashes), and the year is everything after position 6. Val followed by Format
        ' zero-pads each field, so every part has a fixed width.
        mm = Format(Val(Left(DateString, d - 1)), "00")
        dd = Format(Val(Right(Left(DateString, m - 1), m - d - 1)), "00")
        yyyy = Format(Val(Right(DateString, Len(DateString) - m)), "0000")
        ' The order is year, month, day, so stamps of equal width sort chronologically as plain
        ' text; the underscore separates the date from the time.
        ts = yyyy & mm & dd & "_"

        d = 0
        m = 0
        ' The same position scan runs over TimeString, using colons; for HH:mm:ss the colons are
        ' at indexes 2 and 5, again giving d = 3 and m = 6.
        For st = 0 To Len(TimeString) - 1
            If Left(Right(TimeString, Len(TimeString) - st), 1) = ":" Then
                If d = 0 And m = 0 Then
                    d = st + 1
                Else
                    m = st + 1
                End If
            End If
        Next
        hh = Format(Val(Left(TimeString, d - 1)), "00")
        Min = Format(Val(Right(Left(TimeString, m - 1), m - d - 1)), "00")
        Sec = Format(Val(Right(TimeString, Len(TimeString) - m)), "00")
        ' The final shape is yyyyMMdd_HH_mm_ss, 17 characters, with underscores in place of the
        ' colons that Windows file names cannot contain.
        FSTimeStamp = ts & hh & "_" & Min & "_" & Sec
        Exit Function

FSTimeStamp_Error:
        FSTimeStamp = "FSTimeStamp_Error"
        Exit Function

    End Function

    ' Function FSTempC()
    '   Returns the temperature text in degrees Celsius.
    Function FSTempC() As String
        ' The text is a fixed literal, so every call returns "25.0" without reading any input.
        Dim FSTempCtext As String

        FSTempCtext = "25.0"
        FSTempC = FSTempCtext
    End Function

    ''' <summary>
    ''' Copies the sixteen Bit text boxes into slot CFGaddr, matching each bit number to the field
    ''' with the same hex digit (Bit15 to CFGf, down to Bit0 to CFG0). There is no error handler, so
    ''' any exception propagates instead of leaving the -1 result. On normal completion the function
    ''' returns 0.
    ''' </summary>
    Function StoreCFGregisters(ByVal CFGaddr As Integer) As Integer
        StoreCFGregisters = -1
        StoreCFG(CFGaddr).CFGf = Main_Renamed.Bit15Text.Text
        StoreCFG(CFGaddr).CFGe = Main_Renamed.Bit14Text.Text
        StoreCFG(CFGaddr).CFGd = Main_Renamed.Bit13Text.Text
        StoreCFG(CFGaddr).CFGc = Main_Renamed.Bit12Text.Text
        StoreCFG(CFGaddr).CFGb = Main_Renamed.Bit11Text.Text
        StoreCFG(CFGaddr).CFGa = Main_Renamed.Bit10Text.Text
        StoreCFG(CFGaddr).CFG9 = Main_Renamed.Bit9Text.Text
        StoreCFG(CFGaddr).CFG8 = Main_Renamed.Bit8Text.Text
        StoreCFG(CFGaddr).CFG7 = Main_Renamed.Bit7Text.Text
        StoreCFG(CFGaddr).CFG6 = Main_Renamed.Bit6Text.Text
        StoreCFG(CFGaddr).CFG5 = Main_Renamed.Bit5Text.Text
        StoreCFG(CFGaddr).CFG4 = Main_Renamed.Bit4Text.Text
        StoreCFG(CFGaddr).CFG3 = Main_Renamed.Bit3Text.Text
        StoreCFG(CFGaddr).CFG2 = Main_Renamed.Bit2Text.Text
        StoreCFG(CFGaddr).CFG1 = Main_Renamed.Bit1Text.Text
        StoreCFG(CFGaddr).CFG0 = Main_Renamed.Bit0Text.Text
        StoreCFGregisters = 0
    End Function

    ''' <summary>
    ''' Runs the form's write-and-verify handler up to NumTries times and returns "" as soon as one
    ''' attempt leaves no bit box red. If every attempt fails it may refresh the form and try again;
    ''' otherwise it returns an error message.
    ''' </summary>
    Function Smart_WriteVerfCFGFast_Click(ByRef eventSenderX As Object, ByRef eventArgsX As EventArgs, _
                            Optional ByVal NumTries As Integer = 3, Optional ByVal OkToRefreshAll As Boolean = True) As String
        Dim tries As Integer

        Smart_WriteVerfCFGFast_Click = ""
        ' NumTries must lie between 1 and 10. Out-of-range values return a message without
        ' touching the form.
        If NumTries < 1 Then
            Smart_WriteVerfCFGFast_Click = "not enough tries allowed.  Need at least 1"
            Exit Function
        End If
        If NumTries > 10 Then
            Smart_WriteVerfCFGFast_Click = "This is excessive"
            Exit Function
        End If

' Label used to restart the whole retry loop once after a refresh.
Startover:
        For tries = 1 To NumTries
            ' The caller's sender and event arguments are passed straight through. The outcome is
            ' read afterwards from the controls' colours, not from a return value.
            Main_Renamed.WriteVerfCFGFast_Click(eventSenderX, eventArgsX)
            ' A red foreground on any of the sixteen bit boxes counts as a failed attempt, and the
            ' empty Then branch simply moves on to the next try. Only when no box is red does
            ' control jump to the success exit.
            If Main_Renamed.Bit15Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit14Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit13Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit12Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit11Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit10Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit9Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit8Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit7Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit6Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit5Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit4Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit3Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit2Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit1Text.ForeColor = Color.Red Or _
               Main_Renamed.Bit0Text.ForeColor = Color.Red Then
            Else
                GoTo end_Smart_WriteVerfCFGFast_Click
            End If
        Next tries
        ' After NumTries failures, a single full refresh is allowed: the flag is cleared before
        ' jumping back, so a second complete failure reaches the error branch instead of looping
        ' forever. Example with NumTries = 3 and refresh allowed: at most 6 write calls and 1
        ' refresh.
        If OkToRefreshAll Then
            OkToRefreshAll = False
            Main_Renamed.RefreshAllButton_Click(eventSenderX, eventArgsX)
            GoTo Startover
        Else
            Smart_WriteVerfCFGFast_Click = "Error trying to write config."
            Exit Function
        End If

end_Smart_WriteVerfCFGFast_Click:
        ' An empty string is the success result; both guard messages and the failure message are
        ' non-empty.
        Smart_WriteVerfCFGFast_Click = ""
        Exit Function
    End Function

    ''' <summary>
    ''' Returns True when at least one of the sixteen bit boxes differs from slot CFGaddr, so True
    ''' means "changed since the snapshot", not "equal". The comparison uses the displayed text, so
    ''' the same number written differently still counts as a change.
    ''' </summary>
    Function CompareStoredCFGregisters(ByVal CFGaddr As Integer) As Boolean
        CompareStoredCFGregisters = False

        If StoreCFG(CFGaddr).CFGf <> Main_Renamed.Bit15Text.Text Or _
           StoreCFG(CFGaddr).CFGe <> Main_Renamed.Bit14Text.Text Or _
           StoreCFG(CFGaddr).CFGd <> Main_Renamed.Bit13Text.Text Or _
           StoreCFG(CFGaddr).CFGc <> Main_Renamed.Bit12Text.Text Or _
           StoreCFG(CFGaddr).CFGb <> Main_Renamed.Bit11Text.Text Or _
           StoreCFG(CFGaddr).CFGa <> Main_Renamed.Bit10Text.Text Or _
           StoreCFG(CFGaddr).CFG9 <> Main_Renamed.Bit9Text.Text Or _
           StoreCFG(CFGaddr).CFG8 <> Main_Renamed.Bit8Text.Text Or _
           StoreCFG(CFGaddr).CFG7 <> Main_Renamed.Bit7Text.Text Or _
           StoreCFG(CFGaddr).CFG6 <> Main_Renamed.Bit6Text.Text Or _
           StoreCFG(CFGaddr).CFG5 <> Main_Renamed.Bit5Text.Text Or _
           StoreCFG(CFGaddr).CFG4 <> Main_Renamed.Bit4Text.Text Or _
           StoreCFG(CFGaddr).CFG3 <> Main_Renamed.Bit3Text.Text Or _
           StoreCFG(CFGaddr).CFG2 <> Main_Renamed.Bit2Text.Text Or _
           StoreCFG(CFGaddr).CFG1 <> Main_Renamed.Bit1Text.Text Or _
           StoreCFG(CFGaddr).CFG0 <> Main_Renamed.Bit0Text.Text Then
            CompareStoredCFGregisters = True
        End If
    End Function

    ''' <summary>
    ''' Writes slot CFGaddr back into the sixteen boxes, from Bit15 down to Bit0, as the exact
    ''' inverse of StoreCFGregisters. It returns 0 when finished and has no handler of its own.
    ''' </summary>
    Function RestoreCFGregisters(ByVal CFGaddr As Integer) As Integer
        RestoreCFGregisters = -1
        Main_Renamed.Bit15Text.Text = StoreCFG(CFGaddr).CFGf
        Main_Renamed.Bit14Text.Text = StoreCFG(CFGaddr).CFGe
        Main_Renamed.Bit13Text.Text = StoreCFG(CFGaddr).CFGd
        Main_Renamed.Bit12Text.Text = StoreCFG(CFGaddr).CFGc
        Main_Renamed.Bit11Text.Text = StoreCFG(CFGaddr).CFGb
        Main_Renamed.Bit10Text.Text = StoreCFG(CFGaddr).CFGa
        Main_Renamed.Bit9Text.Text = StoreCFG(CFGaddr).CFG9
        Main_Renamed.Bit8Text.Text = StoreCFG(CFGaddr).CFG8
        Main_Renamed.Bit7Text.Text = StoreCFG(CFGaddr).CFG7
        Main_Renamed.Bit6Text.Text = StoreCFG(CFGaddr).CFG6
        Main_Renamed.Bit5Text.Text = StoreCFG(CFGaddr).CFG5
        Main_Renamed.Bit4Text.Text = StoreCFG(CFGaddr).CFG4
        Main_Renamed.Bit3Text.Text = StoreCFG(CFGaddr).CFG3
        Main_Renamed.Bit2Text.Text = StoreCFG(CFGaddr).CFG2
        Main_Renamed.Bit1Text.Text = StoreCFG(CFGaddr).CFG1
        Main_Renamed.Bit0Text.Text = StoreCFG(CFGaddr).CFG0
        RestoreCFGregisters = 0
    End Function

    ''' <summary>
    ''' Snapshots twenty FPGA-related controls into slot RegIndex. Free-text fields are stored as
    ''' their text, and selection lists as their SelectedIndex.
    ''' </summary>
    Function StoreFPGAregisters(ByVal RegIndex As Integer) As Integer
        StoreFPGAregisters = -1
        StoreFPGA(RegIndex).ConvLowInt = Main_Renamed.ConvLowInt.Text
        StoreFPGA(RegIndex).ConvHighInt = Main_Renamed.ConvHighInt.Text
        ' Storing the index rather than the item text means a later restore picks whatever item
        ' sits at that position. The list must therefore keep the same items in the same order
        ' between store and restore.
        StoreFPGA(RegIndex).ConvConfigCombo = Main_Renamed.ConvConfigCombo.SelectedIndex
        StoreFPGA(RegIndex).CLKCountHigh = Main_Renamed.ClkCountHigh.Text
        StoreFPGA(RegIndex).CLKCountLow = Main_Renamed.ClkCountLow.Text

        ' ===CLKHigh, CLKLow, CLKConfigCombog are redundant with the 
        '   CLKCountHigh, CLKCountLow, and DCLKConfigCombo, respectively.

        StoreFPGA(RegIndex).DDCCLKConfigCombo = Main_Renamed.DDCCLKConfigCombo.SelectedIndex
        StoreFPGA(RegIndex).FormatCombo = Main_Renamed.FormatCombo.SelectedIndex
        StoreFPGA(RegIndex).ChannelCount = Main_Renamed.ChannelCount.SelectedIndex
        StoreFPGA(RegIndex).DclkHigh = Main_Renamed.DclkHigh.Text
        StoreFPGA(RegIndex).DclkLow = Main_Renamed.DclkLow.Text
        StoreFPGA(RegIndex).DCLKConfigCombo = Main_Renamed.DCLKConfigCombo.SelectedIndex
        StoreFPGA(RegIndex).nDvalidIgnore = Main_Renamed.nDvalidIgnore.Text
        StoreFPGA(RegIndex).nDvalidRead = Main_Renamed.nDvalidRead.Text
        StoreFPGA(RegIndex).DclkWait = Main_Renamed.DclkWait.Text
        StoreFPGA(RegIndex).HardwareTriggerCombo = Main_Renamed.HardwareTriggerCombo.SelectedIndex
        StoreFPGA(RegIndex).ClkCfgHigh = Main_Renamed.ClkCfgHigh.Text
        StoreFPGA(RegIndex).ClkCfgLow = Main_Renamed.ClkCfgLow.Text
        StoreFPGA(RegIndex).CONVLowWait = Main_Renamed.CONVLowWait.Text
        StoreFPGA(RegIndex).CONVHighWait = Main_Renamed.CONVHighWait.Text
        StoreFPGA(RegIndex).NonContSel = Main_Renamed.NonContSel.SelectedIndex
        StoreFPGAregisters = 0
    End Function

    ''' <summary>
    ''' Checks the same twenty fields that StoreFPGAregisters copies and returns True as soon as any
    ''' text or selected index differs from slot RegIndex.
    ''' </summary>
    Function CompareStoredFPGARegisters(ByVal RegIndex As Integer) As Boolean
        CompareStoredFPGARegisters = False
        If Main_Renamed.ConvLowInt.Text <> StoreFPGA(RegIndex).ConvLowInt Or _
            Main_Renamed.ConvHighInt.Text <> StoreFPGA(RegIndex).ConvHighInt Or _
            Main_Renamed.ConvConfigCombo.SelectedIndex <> StoreFPGA(RegIndex).ConvConfigCombo Or _
            Main_Renamed.ClkCountHigh.Text <> StoreFPGA(RegIndex).CLKCountHigh Or _
            Main_Renamed.ClkCountLow.Text <> StoreFPGA(RegIndex).CLKCountLow Or _
            Main_Renamed.DDCCLKConfigCombo.SelectedIndex <> StoreFPGA(RegIndex).DDCCLKConfigCombo Or _
            Main_Renamed.FormatCombo.SelectedIndex <> StoreFPGA(RegIndex).FormatCombo Or _
            Main_Renamed.ChannelCount.SelectedIndex <> StoreFPGA(RegIndex).ChannelCount Or _
            Main_Renamed.DclkHigh.Text <> StoreFPGA(RegIndex).DclkHigh Or _
            Main_Renamed.DclkLow.Text <> StoreFPGA(RegIndex).DclkLow Or _
            Main_Renamed.DCLKConfigCombo.SelectedIndex <> StoreFPGA(RegIndex).DCLKConfigCombo Or _
            Main_Renamed.nDvalidIgnore.Text <> StoreFPGA(RegIndex).nDvalidIgnore Or _
            Main_Renamed.nDvalidRead.Text <> StoreFPGA(RegIndex).nDvalidRead Or _
            Main_Renamed.DclkWait.Text <> StoreFPGA(RegIndex).DclkWait Or _
            Main_Renamed.HardwareTriggerCombo.SelectedIndex <> StoreFPGA(RegIndex).HardwareTriggerCombo Or _
            Main_Renamed.ClkCfgHigh.Text <> StoreFPGA(RegIndex).ClkCfgHigh Or _
            Main_Renamed.ClkCfgLow.Text <> StoreFPGA(RegIndex).ClkCfgLow Or _
            Main_Renamed.CONVLowWait.Text <> StoreFPGA(RegIndex).CONVLowWait Or _
            Main_Renamed.CONVHighWait.Text <> StoreFPGA(RegIndex).CONVHighWait Or _
            Main_Renamed.NonContSel.SelectedIndex <> StoreFPGA(RegIndex).NonContSel Then
            CompareStoredFPGARegisters = True
        End If
    End Function

    ''' <summary>
    ''' Puts slot RegIndex back into the twenty controls. Assigning each SelectedIndex relies on the
    ''' list still holding at least that many items.
    ''' </summary>
    Function RestoreFPGAregisters(ByVal RegIndex As Integer) As Integer
        RestoreFPGAregisters = -1
        Main_Renamed.ConvLowInt.Text = StoreFPGA(RegIndex).ConvLowInt
        Main_Renamed.ConvHighInt.Text = StoreFPGA(RegIndex).ConvHighInt
        Main_Renamed.ConvConfigCombo.SelectedIndex = StoreFPGA(RegIndex).ConvConfigCombo
        Main_Renamed.ClkCountHigh.Text = StoreFPGA(RegIndex).CLKCountHigh
        Main_Renamed.ClkCountLow.Text = StoreFPGA(RegIndex).CLKCountLow

        ' ===CLKHigh, CLKLow, CLKConfigCombog are redundant with the 
        '   CLKCountHigh, CLKCountLow, and DCLKConfigCombo, respectively.

        Main_Renamed.DDCCLKConfigCombo.SelectedIndex = StoreFPGA(RegIndex).DDCCLKConfigCombo
        Main_Renamed.FormatCombo.SelectedIndex = StoreFPGA(RegIndex).FormatCombo
        Main_Renamed.ChannelCount.SelectedIndex = StoreFPGA(RegIndex).ChannelCount
        Main_Renamed.DclkHigh.Text = StoreFPGA(RegIndex).DclkHigh
        Main_Renamed.DclkLow.Text = StoreFPGA(RegIndex).DclkLow
        Main_Renamed.DCLKConfigCombo.SelectedIndex = StoreFPGA(RegIndex).DCLKConfigCombo
        Main_Renamed.nDvalidIgnore.Text = StoreFPGA(RegIndex).nDvalidIgnore
        Main_Renamed.nDvalidRead.Text = StoreFPGA(RegIndex).nDvalidRead
        Main_Renamed.DclkWait.Text = StoreFPGA(RegIndex).DclkWait
        Main_Renamed.HardwareTriggerCombo.SelectedIndex = StoreFPGA(RegIndex).HardwareTriggerCombo
        Main_Renamed.ClkCfgHigh.Text = StoreFPGA(RegIndex).ClkCfgHigh
        Main_Renamed.ClkCfgLow.Text = StoreFPGA(RegIndex).ClkCfgLow
        Main_Renamed.CONVLowWait.Text = StoreFPGA(RegIndex).CONVLowWait
        Main_Renamed.CONVHighWait.Text = StoreFPGA(RegIndex).CONVHighWait
        Main_Renamed.NonContSel.SelectedIndex = StoreFPGA(RegIndex).NonContSel
        RestoreFPGAregisters = 0
    End Function

    ''' <summary>
    ''' Fills the result with fixed success values (0 and "Success") plus its own name for
    ''' reporting, and performs no other action.
    ''' </summary>
    Function ClearSregOutput() As FunctionReturn
        ClearSregOutput.FunctionName = "GlobalFuncs.ClearSregOutput()"
        ClearSregOutput.ErrMessage = "Success"
        ClearSregOutput.ErrCode = 0
    End Function
    Function isEven(ByRef Number As Integer) As Boolean
        ' Uses floating division compared with Int. For 7, 3.5 <> 3 gives False; for 6, 3 = 3
        ' gives True; for -3, -1.5 <> -2 gives False. Number is ByRef but is not modified.
        If Number / 2 = Int(Number / 2) Then
            isEven = True
        Else
            isEven = False
        End If
    End Function

    ''' <summary>
    ''' Produces a Bits-character binary string, most significant bit first. It returns the sentinel
    ''' "-999" when Bits is not positive, or when the value is negative in unsigned mode.
    ''' </summary>
    Function DEC2BIN(ByRef DoubleNumber As Double, ByRef Bits As Short, Optional ByRef Unsigned_Renamed As Boolean = True) As String
        Dim Abit() As Short
        Dim i As Double
        Dim temp As String
        Dim k As Double

        DEC2BIN = "-999"

        If Bits <= 0 Then
            'Bad Parameter
        Else
            If Unsigned_Renamed And DoubleNumber < 0 Then
                'Bad Parameter
            Else
                ' Abit is indexed by bit weight k. ReDim(Bits) gives indexes 0..Bits, and the loop
                ' below fills 0..Bits-1.
                Erase Abit
                ReDim Abit(Bits)
                temp = DoubleNumber
                i = DoubleNumber
                If Unsigned_Renamed Then
                    temp = ""
                    ' Greedy subtraction from the highest weight down. Example 5 with Bits = 4: 8
                    ' does not fit, 4 does (leaving 1), 2 does not, 1 does, giving "0101". A value
                    ' of 2^Bits or more sets every bit, so 20 with 4 bits gives "1111". Fractions
                    ' are dropped: 2.5 with 3 bits gives "010".
                    For k = Bits - 1 To 0 Step -1
                        If i >= 2 ^ k Then
                            Abit(k) = 1
                            i = i - 2 ^ k
                        Else
                            Abit(k) = 0
                        End If
                        temp = temp & VB6.Format(Abit(k), "0")
                    Next k
                Else
                    temp = ""
                    For k = 0 To Bits - 1
                        temp = temp & "0"
                    Next k
                End If
                DEC2BIN = temp
                Erase Abit
            End If
        End If

    End Function
    ''' <summary>
    ''' Reads the string from its rightmost character, giving that character weight 2^0, then 2^1
    ''' and so on. In signed mode the result is then reinterpreted as two's complement.
    ''' </summary>
    Function BIN2DEC(ByRef BinNum As String, Optional ByRef Unsigned_Renamed As Boolean = True) As Double
        Dim LenBinNum As Short
        Dim PowerNum As Short
        Dim i As Short
        Dim nofBits As Integer
        Dim temp As String


        LenBinNum = CShort(Len(BinNum))
        temp = BinNum
        BIN2DEC = 0
        nofBits = 0
        ' Example "1011": weights 1, 2 and 8 are added for a total of 11. A digit that parses but
        ' is neither 0 nor 1 adds nothing yet still uses up its weight. A non-numeric character
        ' makes CDbl raise, and with no handler here that exception reaches the caller.
        For i = 0 To LenBinNum - 1 Step 1
            If CDbl(Right(temp, 1)) = 1 Then
                BIN2DEC = BIN2DEC + 2 ^ i
                nofBits = nofBits + 1
            ElseIf CDbl(Right(temp, 1)) = 0 Then
                BIN2DEC = BIN2DEC + 0
                nofBits = nofBits + 1
            End If
            ' Left keeps the first LenBinNum - i - 1 characters, dropping the digit just read;
            ' after the last pass temp is empty.
            temp = Left(temp, LenBinNum - i - 1)
        Next i

        ' In signed mode a leading 1 marks a negative number, so 2^length is subtracted. "1011"
        ' gives 11 - 16 = -5, while "0101" is left at 5.
        If CDbl(Left(BinNum, 1)) = 1 And Not Unsigned_Renamed Then
            BIN2DEC = BIN2DEC - 2 ^ Len(BinNum)
        End If

    End Function

#Region " HEX2DEC / DEC2HEX translator "

    ''' <summary>
    ''' Converts one value 0..15 to a single hex digit. Anything else, including negatives and 16 or
    ''' more (255, for example), yields "x"; it does not build multi-digit hex strings.
    ''' </summary>
    Function DecToHex(ByVal InputDec As Integer) As String
        Const UnknownHexVal = "x"

        If (InputDec <= 9 And InputDec >= 0) Then
            DecToHex = Format(InputDec, "0")
        Else
            Select Case InputDec
                Case 10 : DecToHex = "A"
                Case 11 : DecToHex = "B"
                Case 12 : DecToHex = "C"
                Case 13 : DecToHex = "D"
                Case 14 : DecToHex = "E"
                Case 15 : DecToHex = "F"
                Case Else : DecToHex = UnknownHexVal
            End Select
        End If
    End Function
#End Region ' DEC2HEX 

    Function EmailNotifyUser(ByVal EmailFrom As String, ByVal EmailTo As String, ByVal EmailSubject As String, _
                            ByVal EmailBody As String) As Integer
        Dim EmailMsg As Mail.MailMessage
        Dim SmtpMail As Mail.SmtpClient
        ' This object is passed to SendAsync as the userToken, which the client only hands back to
        ' completion-event handlers; it is not login data.
        Dim Credential As Object = 0
        Dim ErrMsg As String

        ' Stays -1 unless every setup step and the send call succeed.
        EmailNotifyUser = -1
        ' Any exception while building the message or client goes to the handler and leaves the
        ' result at -1. Examples are a badly formed address rejected by the MailMessage
        ' constructor, or a port text that CInt cannot convert.
        On Error GoTo Error_EmailNotifyUser
        EmailMsg = New System.Net.Mail.MailMessage(EmailFrom, EmailTo, EmailSubject, EmailBody)
        EmailMsg.Priority = Mail.MailPriority.High
        ' Host and port come from the application settings keys SmtpHost and SmtpPort. The
        ' two-argument If substitutes the literal default only when a key is missing (Nothing); an
        ' empty value is not replaced.
        SmtpMail = New System.Net.Mail.SmtpClient(If(System.Configuration.ConfigurationManager.AppSettings("SmtpHost"), "smtp.lab.example"), CInt(If(System.Configuration.ConfigurationManager.AppSettings("SmtpPort"), "25")))
        SmtpMail.Credentials = New System.Net.NetworkCredential("labnotify@smtp.lab.example", _
                                                                "YOUR_SMTP_PASSWORD", "smtp.lab.example")
        ' SendAsync returns before delivery, so 0 means only that sending began. Later delivery
        ' failures are reported through the client's SendCompleted event, not through this return
        ' value.
        SmtpMail.SendAsync(EmailMsg, Credential)
        EmailNotifyUser = 0
        Exit Function
' Reached only from the On Error jump; the function exits with -1.
Error_EmailNotifyUser:
        ErrMsg = GetErrMsgTxt(Err.Number)
        Exit Function
        Resume Next
    End Function
End Module
