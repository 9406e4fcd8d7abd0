' Imports a zipped project chosen in the open dialog into mapp_directory, copies its assets, and
' stores each screen's parsed files through the PROC_TBL_... record calls. The FileOk handler
' extracts the archive into a folder named after the zip, then for each .scm file under
' src\appinventor calls the .scm, .blk and .bky readers in that order and saves their combined
' text as one screen record. The readers also add component and name rows while they scan. All
' three readers open file number 1, so they must run one at a time and close it before the next
' starts. FRM_progress is shared: the handler moves its bar, and the readers flip its label
' between "/" and "\" on every line as a spinner.
Imports System.IO
Imports Ionic.Zip
Partial Public Class FRM_AI_merger
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the user confirms a file. If a file with the same name already sits in
    ''' mapp_directory, the user is asked first; answering No skips the import, but the tree view is
    ''' still refreshed at the end.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim msource_name As String
        Dim user_response As MsgBoxResult = MsgBoxResult.Yes
        msource_name = ""
        If File.Exists(mapp_directory & "\" & Path.GetFileName(OpenFileDialog1.FileName)) Then
            user_response = MsgBox(Path.GetFileName(OpenFileDialog1.FileName) & " already exist. Would you like to overwrite the file?", MsgBoxStyle.YesNo)
        End If
        If user_response = MsgBoxResult.Yes Then
            FRM_progress.Show()
            FRM_progress.ProgressBar1.Value = 0
            FRM_progress.Label1.Text = "Importing \"
            FRM_progress.Refresh()
            ' Replace removes every ".zip" in the file name, so "game.zip" gives the source name
            ' "game", used for the extract folder, the assets folder and the records.
            msource_name = Replace(Path.GetFileName(OpenFileDialog1.FileName), ".zip", "")
            ' Removes earlier extraction and copied assets for this source so that files from a
            ' previous import cannot mix with the new one.
            If Directory.Exists(mapp_directory & "\" & (msource_name)) Then
                Directory.Delete(mapp_directory & "\" & (msource_name), True)
            End If
            If Directory.Exists(mapp_directory & "\assets\" & (msource_name)) Then
                Directory.Delete(mapp_directory & "\assets\" & (msource_name), True)
            End If

            FRM_progress.Label1.Text = "Unzipping /"
            FRM_progress.ProgressBar1.Value = 2
            FRM_progress.Refresh()
            PROC_extract_zip(OpenFileDialog1.FileName, mapp_directory & "\" & (msource_name))

            FRM_progress.Label1.Text = "Copying assets \"
            FRM_progress.ProgressBar1.Value = 5
            FRM_progress.Refresh()
            ' Assets are copied only when the archive has an assets folder; existing files in the
            ' target are overwritten.
            If Directory.Exists(mapp_directory & "\" & (msource_name) & "\assets") Then
                Directory.CreateDirectory(mapp_directory & "\assets\" & (msource_name))
                FileIO.FileSystem.CopyDirectory(mapp_directory & "\" & (msource_name) & "\assets",
                mapp_directory & "\assets\" & (msource_name), True)
            End If

            ' Only the first subdirectory returned under src\appinventor is used, and the .scm
            ' files are then looked for in a folder named after the source beneath it.
            Dim mscreen_dir() As String = Directory.GetDirectories(mapp_directory & "\" & (msource_name) & "\src\appinventor")
            Dim mfilename As String
            Dim mscreen_name
            Dim mscm_code As String = ""
            ' The readers fill indexes 1 and 2: page block text and UUID map text.
            Dim mblock_file(2)
            Dim mcode_file As String
            Dim mprogress_step As Double
            mcode_file = ""
            ' Called before any reader adds rows for this source.
            PROC_delete_records(msource_name)
            FRM_progress.ProgressBar1.Value = 10
            ' Reading the .SCM .BKY .BLK files and storing the info into the DB
            mscreen_dir = Directory.GetFiles(mscreen_dir(0) & "\" & (msource_name), "*.scm")
            ' Each screen advances the bar three times, once per file type, from a start of 10.
            ' With 5 .scm files the step is Int(100 / 15) = 6, so the bar ends at 10 + 15 × 6 =
            ' 100.
            mprogress_step = Int(100 / ((UBound(mscreen_dir) + 1) * 3))
            For Each mfilename In mscreen_dir
                mscreen_name = Replace(Path.GetFileName(mfilename), ".scm", "")

                mscm_code = PROC_read_scm_file(mfilename, msource_name, mscreen_name)
                FRM_progress.ProgressBar1.Value = FRM_progress.ProgressBar1.Value + mprogress_step

                ' The .blk and .bky paths come from the .scm path by swapping the extension; a
                ' missing file gives empty text instead of an error.
                If File.Exists(Replace(mfilename, ".scm", ".blk")) Then
                    mblock_file = PROC_read_blk_file(Replace(mfilename, ".scm", ".blk"), msource_name, mscreen_name)
                Else
                    mblock_file(1) = ""
                    mblock_file(2) = ""
                End If
                FRM_progress.ProgressBar1.Value = FRM_progress.ProgressBar1.Value + mprogress_step

                If File.Exists(Replace(mfilename, ".scm", ".bky")) Then
                    mcode_file = PROC_read_bky_file(Replace(mfilename, ".scm", ".bky"), msource_name, mscreen_name)
                Else
                    mcode_file = ""
                End If
                FRM_progress.ProgressBar1.Value = FRM_progress.ProgressBar1.Value + mprogress_step

                PROC_TBL_screen_code_Add_record(msource_name, mscreen_name, mblock_file(1), mblock_file(2), mscm_code, mcode_file)
            Next

            FRM_progress.Hide()

            ' Only the temporary extraction folder is removed; the copied assets under assets\
            ' remain.
            If Directory.Exists(mapp_directory & "\" & (msource_name)) Then
                Directory.Delete(mapp_directory & "\" & (msource_name), True)
            End If
        End If
        PROC_refresh_TREEVIEW_imported_projects()
    End Sub

    ''' <summary>
    ''' Extracts with DotNetZip, but only entries whose resolved path stays inside the target
    ''' folder. The trailing separator keeps a sibling such as "game2" from passing the prefix test
    ''' for "game". An entry like "..\x.txt" resolves outside the folder and is silently skipped.
    ''' </summary>
    Private Sub PROC_extract_zip(ByVal mzip_name As String, ByVal mtarget_dir As String)
        Dim mbase_full As String = Path.GetFullPath(mtarget_dir)
        If Not mbase_full.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            mbase_full = mbase_full & Path.DirectorySeparatorChar
        End If
        Using mzip As ZipFile = ZipFile.Read(mzip_name)
            For Each mentry As ZipEntry In mzip
                Dim mentry_full As String = Path.GetFullPath(Path.Combine(mbase_full, mentry.FileName))
                If mentry_full.StartsWith(mbase_full, StringComparison.OrdinalIgnoreCase) Then
                    mentry.Extract(mtarget_dir)
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Scans each line character by character. A component row is added at each "Uuid" using the
    ''' $Name and $Type positions found earlier on that line. The returned text is everything after
    ''' the last line holding "$Components":[ with the closing "]}}|#" removed, or empty if that
    ''' marker never appears.
    ''' </summary>
    Private Function PROC_read_scm_file(ByVal mfilename As String, ByVal msource_name As String, ByVal mscreen_name As String)
        Dim minput_line As String = ""
        Dim mrecord_blocks As String = ""
        Dim mname_pos As Integer = 0
        Dim mname_len As Integer = 0
        Dim mtype_pos As Integer = 0
        Dim mtype_len As Integer = 0
        Dim muuid_pos As Integer = 0
        Dim muuid_len As Integer = 0
        Dim mtext_len As Integer
        Dim i_pos As Integer
        Dim i_end As Integer = 0
        Dim mis_SCM As Boolean = False
        mtext_len = 0
        ' File number 1 is shared with the other two readers.
        FileOpen(1, mfilename, OpenMode.Input) ' Open file for input.
        Do While Not EOF(1)
            If FRM_progress.Label1.Text = "Processing SCM /" Then
                FRM_progress.Label1.Text = "Processing SCM \"
            Else
                FRM_progress.Label1.Text = "Processing SCM /"
            End If
            FRM_progress.Refresh()
            minput_line = LineInput(1) ' Read lines from file.
            For i_pos = 1 To Len(minput_line)
                If Mid(minput_line, i_pos, 15) = """$Components"":[" And mtext_len = 0 Then
                    mis_SCM = True
                    mtext_len = i_pos + 14
                End If

                If Mid(minput_line, i_pos, 5) = "$Name" Then
                    ' Offset 8 skips $Name":" so the value starts after the opening quote and runs
                    ' to the next quote. $Type works the same way.
                    mname_pos = i_pos + 8
                    mname_len = 0

                    i_end = mname_pos
                    Do While True
                        If Mid(minput_line, i_end, 1) = """" Then
                            mname_len = i_end - mname_pos
                            Exit Do
                        End If
                        i_end = i_end + 1
                    Loop
                End If
                If Mid(minput_line, i_pos, 5) = "$Type" Then
                    mtype_pos = i_pos + 8
                    mtype_len = 0

                    i_end = mtype_pos
                    Do While True
                        If Mid(minput_line, i_end, 1) = """" Then
                            mtype_len = i_end - mtype_pos
                            Exit Do
                        End If
                        i_end = i_end + 1
                    Loop
                End If
                If Mid(minput_line, i_pos, 4) = "Uuid" Then
                    ' Offset 7 skips Uuid":" before the value.
                    muuid_pos = i_pos + 7
                    muuid_len = 0

                    i_end = muuid_pos
                    Do While True
                        If Mid(minput_line, i_end, 1) = """" Then
                            muuid_len = i_end - muuid_pos
                            Exit Do
                        End If
                        i_end = i_end + 1
                    Loop

                    PROC_TBL_screen_components_Add_record(msource_name, mscreen_name,
                   Mid(minput_line, muuid_pos, muuid_len), 0, Mid(minput_line, mname_pos, mname_len),
                    Mid(minput_line, mtype_pos, mtype_len), 0)
                End If
            Next
            ' Everything gathered before the marker line is discarded, and the text up to and
            ' including the bracket is stripped. Replace drops every occurrence of that prefix in
            ' the line.
            If mtext_len > 0 Then
                minput_line = Replace(minput_line, Mid(minput_line, 1, mtext_len), "")
                mtext_len = 0
                mrecord_blocks = ""
            End If
            mrecord_blocks = mrecord_blocks & minput_line
        Loop
        If mis_SCM = False Then
            mrecord_blocks = ""
        Else
            mrecord_blocks = Replace(mrecord_blocks, "]}}|#", "")
        End If
        FileClose(1) ' Close file.
        PROC_read_scm_file = mrecord_blocks
    End Function


    ''' <summary>
    ''' Tracks two sections with flags. The flags are set after a line is handled and cleared before
    ''' it, so the opening and closing tag lines are not copied. Index 1 collects the PageBlocks
    ''' lines, with every Location reset to 10,10 and Collapsed lines dropped. Index 2 collects the
    ''' UUID map lines.
    ''' </summary>
    Private Function PROC_read_blk_file(ByVal mfilename As String, ByVal msource_name As String, ByVal mscreen_name As String)

        Dim mblock_file(2)
        Dim mposition As Integer
        Dim ilabel As String
        Dim ilength As Integer
        Dim igenus_name As String
        Dim i_end As Integer
        Dim iinput_line As String
        Dim iblock_id As String
        Dim ipos As Integer
        Dim ipage_block As Boolean
        Dim iYoungAndroidUuidMap As Boolean
        mblock_file(1) = ""
        mblock_file(2) = ""

        mposition = 0
        ilabel = ""
        ilength = 0
        igenus_name = ""
        i_end = 0
        iinput_line = ""
        iblock_id = ""
        ipos = 0
        ipage_block = False
        iYoungAndroidUuidMap = False
        FileOpen(1, mfilename, OpenMode.Input) ' Open file for input.

        Do While Not EOF(1)
            If FRM_progress.Label1.Text = "Processing BLK /" Then
                FRM_progress.Label1.Text = "Processing BLK \"
            Else
                FRM_progress.Label1.Text = "Processing BLK /"
            End If
            FRM_progress.Refresh()

            iinput_line = LineInput(1) ' Read lines from file.

            If iinput_line = "</PageBlocks>" Then
                ipage_block = False
            End If
            If iinput_line = "</YoungAndroidUuidMap>" Then
                iYoungAndroidUuidMap = False
            End If
            If ipage_block = True Then

                ' Only lines that begin with the tag in column 1 match, so indented tags fall
                ' through to the general branch.
                If Mid(iinput_line, 1, Len("<Location>")) = "<Location>" Then
                    iinput_line = "<Location><X>10</X><Y>10</Y></Location>"
                    mblock_file(1) = mblock_file(1) & iinput_line & vbCrLf
                ElseIf Mid(iinput_line, 1, Len("<Collapsed/>")) = "<Collapsed/>" Then
                    iinput_line = ""
                Else
                    mblock_file(1) = mblock_file(1) & iinput_line & vbCrLf
                    For ipos = 1 To Len(iinput_line)

                        If Mid(iinput_line, ipos, 7) = "<Label>" Then
                            ' The label text runs from just after <Label> up to the next "<".
                            mposition = ipos + 7
                            ilength = 0
                            i_end = mposition
                            Do While True
                                If Mid(iinput_line, i_end, 1) = "<" Then
                                    ilength = i_end - mposition
                                    ilabel = Mid(iinput_line, mposition, ilength)
                                    Exit Do
                                End If
                                i_end = i_end + 1
                            Loop
                        End If

                        If Mid(iinput_line, ipos, 11) = "genus-name=" Then
                            mposition = ipos + 12
                            ilength = 0
                            i_end = mposition
                            Do While True
                                If Mid(iinput_line, i_end, 1) = """" Then
                                    ilength = i_end - mposition
                                    igenus_name = Mid(iinput_line, mposition, ilength)
                                    Exit Do
                                End If
                                i_end = i_end + 1
                            Loop
                        End If

                        If Mid(iinput_line, ipos, 9) = "Block id=" Then
                            mposition = ipos + 10
                            ilength = 0
                            i_end = mposition
                            Do While True
                                If Mid(iinput_line, i_end, 1) = """" Then
                                    ilength = i_end - mposition
                                    iblock_id = Mid(iinput_line, mposition, ilength)
                                    Exit Do
                                End If
                                i_end = i_end + 1
                            Loop
                        End If

                        ' The check runs right after the label is found. The genus name and block
                        ' id used are therefore the ones last seen before the label, on this line
                        ' or an earlier one, because they carry across lines. All three are
                        ' cleared after each record.
                        If ilabel <> "" Then
                            ' Feed the Table TBL_screen_components
                            PROC_TBL_screen_components_Add_record(msource_name, mscreen_name, 0,
                                iblock_id, ilabel, igenus_name, 0)
                            ilabel = ""
                            igenus_name = ""
                            iblock_id = ""
                        End If
                    Next
                End If
            End If
            If iYoungAndroidUuidMap = True Then
                ' Entries with uuid="0" are left out of the UUID map text.
                If Not iinput_line.Contains("uuid=""0""") Then
                    mblock_file(2) = mblock_file(2) & iinput_line & vbCrLf
                End If
            End If
            If iinput_line = "<PageBlocks>" Then
                ipage_block = True
            End If
            ' The map flag is set only by this exact combined line.
            If iinput_line = "</Pages><YoungAndroidMaps><YoungAndroidUuidMap>" Then
                iYoungAndroidUuidMap = True
            End If
        Loop
        FileClose(1) ' Close file.

        PROC_read_blk_file = mblock_file
    End Function


    ''' <summary>
    ''' Copies every line into the returned text. On block lines, everything from the last x=" to
    ''' the end of the line is replaced with x="10" y="10"&gt;. For example, &lt;block type="text"
    ''' x="245" y="-31"&gt; becomes &lt;block type="text" x="10" y="10"&gt;. It also records the
    ''' name of each global or procedure definition.
    ''' </summary>
    Private Function PROC_read_bky_file(ByVal mfilename As String, ByVal msource_name As String, ByVal mscreen_name As String)
        Dim mcode_file As String = ""
        Dim iinput_line As String = ""
        ' Starting at True lets a NAME title that comes before any definition block be recorded
        ' too.
        Dim idefinition_found As Boolean = True
        Dim iname As String = ""
        FileOpen(1, mfilename, OpenMode.Input) ' Open file for input.
        Do While Not EOF(1)
            If FRM_progress.Label1.Text = "Processing BKY /" Then
                FRM_progress.Label1.Text = "Processing BKY \"
            Else
                FRM_progress.Label1.Text = "Processing BKY /"
            End If
            FRM_progress.Refresh()
            iinput_line = LineInput(1) ' Read lines from file.
            If iinput_line.Contains("<block type=") Then
                Dim i As Integer = 0
                ' The search runs backwards to find the last x=". If nothing matches, the loop
                ' leaves i at 0 and the i > 1 test keeps the line unchanged.
                For i = Len(iinput_line) - 3 To 1 Step -1
                    If Mid(iinput_line, i, 3) = "x=""" Then
                        Exit For
                    End If
                Next

                If i > 1 Then
                    iinput_line = Mid(iinput_line, 1, i - 1) + Replace("x='10' y='10'>", "'", Chr(34))
                End If
            End If
            If iinput_line.Contains("<block type=""global_declaration") Or
                iinput_line.Contains("<block type=""procedures_defnoreturn") Or
                iinput_line.Contains("<block type=""procedures_defreturn") Then
                idefinition_found = True
            End If

            ' The flag is cleared after the first NAME title, so only the definition's own name is
            ' recorded, not NAME titles nested inside its body.
            If idefinition_found = True Then
                If iinput_line.Contains("<title name=""NAME"">") Then
                    ' The tags are stripped from the trimmed line, so "  <title
                    ' name="NAME">score</title>" gives "score".
                    iname = Trim(iinput_line)
                    iname = Replace(iname, "<title name=""NAME"">", "")
                    iname = Replace(iname, "</title>", "")

                    ' Feed the Table TBL_screen_components

                    PROC_TBL_screen_components_Add_record(msource_name, mscreen_name, 0, 0, iname, "", 1)

                    idefinition_found = False
                End If
            End If
            mcode_file = mcode_file & iinput_line & vbCrLf
        Loop
        FileClose(1) ' Close file.
        ' The xml wrapper tags are removed so that only the block markup is stored.
        mcode_file = Replace(mcode_file, "<xml>", "")
        mcode_file = Replace(mcode_file, "</xml>", "")

        PROC_read_bky_file = mcode_file
    End Function
End Class
