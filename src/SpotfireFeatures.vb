' Keeps three list boxes as parallel columns (title, data type, value), where one row sits at the
' same index in each, and picks the CSV output file, either by creating a new one or by choosing
' an existing one. Both file handlers clear Spotfire.SpotfireFileActive first and set it to True
' only once they succeed. On success they also store the path in Spotfire.SpotfireFileString and
' SpotfireText and keep the chosen folder in InitialWorkingDir for the next dialog. Only the
' create path calls Spotfire.StartNewSpotfireFile, holding NewSpotfireFile True while it runs.
Imports System.IO

Public Class SpotfireFeatures

#Region "Form Events"
    Private Sub SpotfireFeatures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataTypeCombo.Items.Add("String")
        DataTypeCombo.Items.Add("Integer")
        DataTypeCombo.Items.Add("Real")
        DataTypeCombo.Items.Add("Date")
        DataTypeCombo.Items.Add("Time")
        DataTypeCombo.Items.Add("DateTime")
        DataTypeCombo.Items.Add("Currency")
        DataTypeCombo.SelectedIndex = 0

        ' The lists start empty so that row indexes line up across all three boxes from the first
        ' added row.
        TitleBox.Items.Clear()
        DataTypeBox.Items.Clear()
        DataValueBox.Items.Clear()
    End Sub
#End Region

    Private Sub AddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRow.Click
        TitleBox.Items.Add(TitleText.Text)
        TitleText.Text = ""

        ' With no type selected the row falls back to "String"; either way the combo returns to
        ' its first entry, ready for the next row.
        If DataTypeCombo.SelectedItem <> Nothing Then
            DataTypeBox.Items.Add(DataTypeCombo.SelectedItem)
            DataTypeCombo.SelectedIndex = 0
        Else
            DataTypeBox.Items.Add("String")
            DataTypeCombo.SelectedIndex = 0
        End If

        DataValueBox.Items.Add(DataValueText.Text)
        DataValueText.Text = ""
    End Sub

    Private Sub RemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveRow.Click
        ' The index comes from TitleBox alone and is removed from all three boxes, which relies on
        ' AddRow having appended to each of them together; -1 means no selection.
        Dim iToRemove As Integer = TitleBox.SelectedIndex

        If iToRemove < 0 Then
            Exit Sub
        End If

        TitleBox.Items.RemoveAt(iToRemove)
        DataTypeBox.Items.RemoveAt(iToRemove)
        DataValueBox.Items.RemoveAt(iToRemove)
    End Sub

    Public Sub NewSpotfireOutputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSpotfireOutputFile.Click
        ' A runtime error jumps to ErrorOut with Err.Number set, while a cancel jumps there with
        ' Err.Number still zero, so only real errors show a message.
        On Error GoTo ErrorOut
        Spotfire.SpotfireFileActive = False
        Dim SpotSFD As DialogResult

        'Disable Browse button & let DoEvents disable Showing Dialogs
        NewSpotfireOutputFile.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        'Assign New Filename for Output CSV File
        SpotfireSFD.Title = "Create a New Spotfire Output File..."
        SpotfireSFD.DefaultExt = ".csv"
        SpotfireSFD.InitialDirectory = InitialWorkingDir
        SpotfireSFD.FileName = "Spotfire Data " + DateString
        SpotSFD = SpotfireSFD.ShowDialog()

        'Verify New or Old File was selected
        If SpotSFD <> DialogResult.OK And SpotSFD <> DialogResult.Yes Then
            GoTo ErrorOut
        End If

        'Acquire Current Directory Path
        If Len(SpotfireSFD.FileName) < 1 Then
            GoTo ErrorOut
        End If

        Dim g As Integer
        ' Scans back from the end for the last backslash. For "C:\d\x.csv" (length 10), g reaches
        ' 6 at "\x.csv", so the folder kept is Left(s, 10 - 6 + 1) = "C:\d\". With no backslash, g
        ' ends at Len + 1 and the folder becomes "".
        For g = 1 To Len(SpotfireSFD.FileName)
            If Strings.Left(Strings.Right(SpotfireSFD.FileName, g), 1) = "\" Then
                Exit For
            End If
        Next
        InitialWorkingDir = Strings.Left(SpotfireSFD.FileName, Len(SpotfireSFD.FileName) - g + 1)

        'Select and Create a New Spotfire File
        Spotfire.SpotfireFileString = SpotfireSFD.FileName
        Spotfire.NewSpotfireFile = True
        SpotfireText.Text = SpotfireSFD.FileName
        System.Windows.Forms.Application.DoEvents()

        ' A nonzero return means failure. NewSpotfireFile then stays True and SpotfireFileActive
        ' stays False. The jump carries no error number, so only this one message appears.
        If Spotfire.StartNewSpotfireFile(Spotfire.SpotfireFileString, Spotfire.DataFileType.CSV) <> 0 Then
            SpotfireText.Text = ""
            MsgBox("Could not create the Spotfire output file.", MsgBoxStyle.Exclamation)
            GoTo ErrorOut
        End If

        Spotfire.NewSpotfireFile = False
        NewSpotfireOutputFile.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        ' Set last so that the file counts as active only after it has been created.
        Spotfire.SpotfireFileActive = True

        Exit Sub
ErrorOut:
        If Err.Number <> 0 Then
            SpotfireText.Text = ""
            MsgBox("Could not create the Spotfire output file: " & Err.Description, MsgBoxStyle.Exclamation)
        End If
        NewSpotfireOutputFile.Enabled = True
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub BrowseToSFFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToSFFile.Click
        On Error GoTo ErrorOut
        Spotfire.SpotfireFileActive = False
        Dim SpotOFD As DialogResult

        'Disable Browse button & let DoEvents disable Showing Dialogs
        BrowseToSFFile.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        'Assign New Filename for Output CSV File
        SpotfireOFD.Title = "Open and Existing Spotfire Output File..."
        SpotfireOFD.DefaultExt = ".csv"
        SpotfireOFD.InitialDirectory = InitialWorkingDir
        SpotfireOFD.FileName = "*.csv"
        SpotOFD = SpotfireOFD.ShowDialog()

        'Verify New or Old File was selected
        If SpotOFD <> DialogResult.OK And SpotOFD <> DialogResult.Yes Then
            GoTo ErrorOut
        End If

        'Acquire Current Directory Path
        If Len(SpotfireOFD.FileName) < 1 Then
            GoTo ErrorOut
        End If


        Dim f As Integer
        For f = 1 To Len(SpotfireOFD.FileName)
            If Strings.Left(Strings.Right(SpotfireOFD.FileName, f), 1) = "\" Then
                Exit For
            End If
        Next
        InitialWorkingDir = Strings.Left(SpotfireOFD.FileName, Len(SpotfireOFD.FileName) - f + 1)

        'Select an Existing Spotfire File either Old or Append
        Spotfire.SpotfireFileString = SpotfireOFD.FileName
        SpotfireText.Text = SpotfireOFD.FileName
        Spotfire.NewSpotfireFile = False
        System.Windows.Forms.Application.DoEvents()

        BrowseToSFFile.Enabled = True
        System.Windows.Forms.Application.DoEvents()
        Spotfire.SpotfireFileActive = True

        Exit Sub
' On cancel or error the button is re-enabled silently, and SpotfireFileActive stays False, so an
' earlier selection no longer counts as active.
ErrorOut:
        BrowseToSFFile.Enabled = True
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class
