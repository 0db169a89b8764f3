' Handles the main form's startup and shutdown, its connection to the USB device, and file drops
' onto the per-slot text boxes. Load checks a launch argument against the clock, fills the control
' arrays indexed by slot number, stops a second instance and sets shared state that other code
' reads. Connecting opens the device, sets オープンＳＷ to 1 and enables the write button and option
' menu. Disconnecting, FormClosing and ApplicationExit each close the handle only while that flag
' is 1 and then reset it, so one handle is never closed twice. Dropped ROM and bitmap files are
' read into per-slot buffers and passed to 読込 or ビットマップエラー確認 with their slot index.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The launch check runs before anything else, so a rejected launch ends the process before any
    ''' control array or shared state is set.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Command() returns the whole command-line argument string, which holds a digit-encoded
        ' launch time.
        Dim path As String = Command()
        ' Started with no argument, the program ends at once through End, without showing the
        ' form.
        If path = "" Then
            End
        End If

        If path <> "" Then
            Dim time1 As Integer
            Dim time2 As Integer
            Dim time3 As Integer
            ' The string is read as four fixed fields: characters 1-2 are an offset that is
            ' subtracted from the other three, 3-5 give seconds, 6-8 give minutes and 9-11 give
            ' hours. A shorter or non-numeric argument makes CInt throw here, outside the Try
            ' block.
            time1 = CInt(Mid(path, 1, 2))
            time2 = CInt(Mid(path, 3, 3))
            time3 = CInt(Mid(path, 6, 3))
            Dim i As Integer
            i = CInt(Mid(path, 9, 3))
            Dim time4 As Integer
            time4 = time2 - time1
            time3 = time3 - time1
            i = i - time1
            ' The encoded time becomes seconds since midnight. For "05035025015": offset 5, so 30
            ' s, 20 min and 10 h, giving 36000 + 1200 + 30 = 37230, which is 10:20:30.
            time4 = time4 + time3 * 60 + i * 60 * 60
            Dim time5 As String
            ' The current clock time is read the same way: positions 1-2 are hours, 4-5 minutes
            ' and 7-8 seconds of "HH:mm:ss".
            time5 = Format((Now), "HH:mm:ss")
            Dim h3 As Integer, m3 As Integer, s3 As Integer
            s3 = CInt(Mid(time5, 7, 2))
            m3 = CInt(Mid(time5, 4, 2))
            h3 = CInt(Mid(time5, 1, 2))
            Dim time6 As Integer
            time6 = s3 + m3 * 60 + h3 * 60 * 60
            Dim s6 As Integer
            ' s6 is how many seconds have passed since the encoded time. In the example, launching
            ' at 10:20:35 gives 5 and at 10:20:40 gives 10.
            s6 = time6 - time4

            ' A difference of 10 seconds or more ends the program. Any value up to 9 passes,
            ' including zero and negative values.
            If s6 > 9 Then
                End
            End If
        End If

        ' The designer controls are placed in arrays so other code can reach a slot's controls by
        ' index 0 to 7.
        TB_ROMFILE_NAME(0) = Me.TextBox_index0
        TB_ROMFILE_NAME(1) = Me.TextBox_index1
        TB_ROMFILE_NAME(2) = Me.TextBox_index2
        TB_ROMFILE_NAME(3) = Me.TextBox_index3
        TB_ROMFILE_NAME(4) = Me.TextBox_index4
        TB_ROMFILE_NAME(5) = Me.TextBox_index5
        TB_ROMFILE_NAME(6) = Me.TextBox_index6
        TB_ROMFILE_NAME(7) = Me.TextBox_index7

        ' The bitmap text boxes use indices 1 to 7 only, and index 0 is left unset, so code that
        ' indexes this array must not use slot 0.
        TextBox_bitmap(1) = Me.TextBox_bitmap1
        TextBox_bitmap(2) = Me.TextBox_bitmap2
        TextBox_bitmap(3) = Me.TextBox_bitmap3
        TextBox_bitmap(4) = Me.TextBox_bitmap4
        TextBox_bitmap(5) = Me.TextBox_bitmap5
        TextBox_bitmap(6) = Me.TextBox_bitmap6
        TextBox_bitmap(7) = Me.TextBox_bitmap7

        Label_TITLE(0) = Me.Label_TITLE0
        Label_TITLE(1) = Me.Label_TITLE1
        Label_TITLE(2) = Me.Label_TITLE2
        Label_TITLE(3) = Me.Label_TITLE3
        Label_TITLE(4) = Me.Label_TITLE4
        Label_TITLE(5) = Me.Label_TITLE5
        Label_TITLE(6) = Me.Label_TITLE6
        Label_TITLE(7) = Me.Label_TITLE7

        Label_MODE(0) = Me.Label_MODE0
        Label_MODE(1) = Me.Label_MODE1
        Label_MODE(2) = Me.Label_MODE2
        Label_MODE(3) = Me.Label_MODE3
        Label_MODE(4) = Me.Label_MODE4
        Label_MODE(5) = Me.Label_MODE5
        Label_MODE(6) = Me.Label_MODE6
        Label_MODE(7) = Me.Label_MODE7

        Label_ROMSIZE(0) = Me.Label_ROMSIZE0
        Label_ROMSIZE(1) = Me.Label_ROMSIZE1
        Label_ROMSIZE(2) = Me.Label_ROMSIZE2
        Label_ROMSIZE(3) = Me.Label_ROMSIZE3
        Label_ROMSIZE(4) = Me.Label_ROMSIZE4
        Label_ROMSIZE(5) = Me.Label_ROMSIZE5
        Label_ROMSIZE(6) = Me.Label_ROMSIZE6
        Label_ROMSIZE(7) = Me.Label_ROMSIZE7

        Label_SRAMSIZE(0) = Me.Label_SRAMSIZE0
        Label_SRAMSIZE(1) = Me.Label_SRAMSIZE1
        Label_SRAMSIZE(2) = Me.Label_SRAMSIZE2
        Label_SRAMSIZE(3) = Me.Label_SRAMSIZE3
        Label_SRAMSIZE(4) = Me.Label_SRAMSIZE4
        Label_SRAMSIZE(5) = Me.Label_SRAMSIZE5
        Label_SRAMSIZE(6) = Me.Label_SRAMSIZE6
        Label_SRAMSIZE(7) = Me.Label_SRAMSIZE7

        ' Every slot starts with no ROM set. The drop handlers and 読込 work against these flags.
        ROM_SET(0) = False
        ROM_SET(1) = False
        ROM_SET(2) = False
        ROM_SET(3) = False
        ROM_SET(4) = False
        ROM_SET(5) = False
        ROM_SET(6) = False
        ROM_SET(7) = False

        ' Like the bitmap boxes, the clear buttons fill indices 1 to 7 only.
        Button_クリア(1) = Button_クリア1
        Button_クリア(2) = Button_クリア2
        Button_クリア(3) = Button_クリア3
        Button_クリア(4) = Button_クリア4
        Button_クリア(5) = Button_クリア5
        Button_クリア(6) = Button_クリア6
        Button_クリア(7) = Button_クリア7

        チェック初期 = True

        Try

            ' Counts running processes with this process's name. Since the current one is
            ' included, more than one means another copy is already running.
            If Process.GetProcessesByName( _
                Process.GetCurrentProcess.ProcessName).Length > 1 Then
                MessageBox.Show( _
                   Me, _
                   "多重起動はできません。", _
                  "SFメモリ書換", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Closing here skips the shared setup below, and Exit Sub also skips adding the
                ' ApplicationExit handler.
                Me.Close()
                Exit Sub
            End If

            メイン_HDL = Me
            表示１６進文字列テーブル初期設定()
            表示文字列テーブル初期設定()
            ' The form and its list view are stored in shared variables so code outside this form
            ' can reach them. 初期設定完了 is set to 1 only after every step above has succeeded.
            LIST1 = Me.ListView1

            初期設定完了 = 1

        Catch ex As Exception
            ' On any setup exception the message is shown and Load returns early. 初期設定完了 stays
            ' unset and the exit handler is not added.
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try


        ' The exit handler is added only after a successful Load, so the device is closed even
        ' when the application ends without this form's closing event running.
        AddHandler Application.ApplicationExit, AddressOf Application_ApplicationExit

    End Sub

    ''' <summary>
    ''' Runs when the application exits and releases the USB handle if it is still open.
    ''' </summary>
    Private Sub Application_ApplicationExit(ByVal sender As Object, _
       ByVal e As EventArgs)

        ' Checking the flag keeps the handle from being closed twice if FormClosing has already
        ' closed it and reset オープンＳＷ.
        If オープンＳＷ = 1 Then
            Call DLL_USB_CLOSE(CUSB_HANDLE)
            オープンＳＷ = 0
        End If

        ' The handler removes itself after its single run, so the static event no longer keeps a
        ' reference to this form.
        RemoveHandler Application.ApplicationExit, AddressOf Application_ApplicationExit

    End Sub

    ''' <summary>
    ''' Opens the USB device and, on success, switches the buttons to the connected state and runs
    ''' the device setup calls.
    ''' </summary>
    Private Sub カメレオンＵＳＢ接続_Click(ByVal sender As Object, ByVal e As EventArgs) Handles カメレオンＵＳＢ接続.Click
        ' The array has 17 elements (indices 0 to 16). Only the first five are filled below, and
        ' the rest stay 0.
        Dim カメレオン動作モード() As Byte = New Byte(16) {}
        Dim ハンドル種類S As String

        Dim mmssS As String
        ' The current minutes and seconds, as a four-digit string, supply the first four mode
        ' bytes. At 12:34:56 the string is "3456", so bytes 0 to 3 become 3, 4, 5 and 6.
        mmssS = Format((Now), "mmss")

        ' A second connect while the device is open is refused with a beep and a list message, and
        ' the existing handle is left untouched.
        If オープンＳＷ = 1 Then
            ハンドル種類S = "ＰＩＣ３２ＵＳＢ吸い出し機を既に使用中です"
            System.Media.SystemSounds.Beep.Play()
            Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(ハンドル種類S))
            Exit Sub
        End If

        カメレオン動作モード(0) = CByte(Mid(mmssS, 1, 1))
        カメレオン動作モード(1) = CByte(Mid(mmssS, 2, 1))
        カメレオン動作モード(2) = CByte(Mid(mmssS, 3, 1))
        カメレオン動作モード(3) = CByte(Mid(mmssS, 4, 1))
        カメレオン動作モード(4) = 0

        ' The handle is cleared before the call. Later calls that use CUSB_HANDLE rely on whatever
        ' value it holds after DLL_USB_INIT.
        CUSB_HANDLE = 0

        ' A return of 0 means the device opened. Any other value leaves オープンＳＷ at 0 and the
        ' buttons unchanged, and the method returns before the device setup calls.
        If DLL_USB_INIT(CUSB_HANDLE, fw_bin_DEF.fw_bin_HEX, カメレオン動作モード) = 0 Then
            メッセージ = "ＰＩＣ３２ＵＳＢ吸い出し機を使用出来ます"
            オープンＳＷ = 1
            カメレオンＵＳＢ接続.Enabled = False
            カメレオンＵＳＢ切断.Enabled = True
            ' Writing and the option menu are enabled only while the device is open. Disconnect
            ' turns them off again.
            Me.Button_書換.Enabled = True
            オプションToolStripMenuItem.Enabled = True
        Else
            ハンドル種類S = "ＰＩＣ３２ＵＳＢ吸い出し機を使用出来ません"
            System.Media.SystemSounds.Beep.Play()
            Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(ハンドル種類S))
            Exit Sub
        End If

        ' The success message is held in メッセージ and added to the list only after the setup and port
        ' calls below have returned.
        Call カメレオン初期設定()

        Dim 入出力ポートデータ As Integer = 241
        Call カメレオン入出力ポート設定(入出力ポートデータ)
        Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(メッセージ))
        ' The empty row acts as a blank separator line in the list view after the connect message.
        Dim S() As String = New String() {""}
        Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(S))

    End Sub

    ''' <summary>
    ''' Closes the open device and puts the buttons back into the disconnected state.
    ''' </summary>
    Private Sub カメレオンＵＳＢ切断_Click(ByVal sender As Object, ByVal e As EventArgs) Handles カメレオンＵＳＢ切断.Click
        If オープンＳＷ = 0 Then
            Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem("ＰＩＣ３２ＵＳＢ吸い出し機は使用中ではありません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If

        ' A return of 0 from DLL_USB_CLOSE counts as closed. On failure, オープンＳＷ stays 1 and the
        ' buttons are unchanged, so the user can try again.
        If DLL_USB_CLOSE(CUSB_HANDLE) = 0 Then
            メッセージ = "ＰＩＣ３２ＵＳＢ吸い出し機の使用を終了しました"
            オープンＳＷ = 0
            カメレオンＵＳＢ接続.Enabled = True
            カメレオンＵＳＢ切断.Enabled = False
            Me.Button_書換.Enabled = False
            オプションToolStripMenuItem.Enabled = False
        Else
            メッセージ = "ＰＩＣ３２ＵＳＢ吸い出し機の使用を終了出来ません"
            System.Media.SystemSounds.Beep.Play()
        End If

        Me.ListView1.Items.Add(New System.Windows.Forms.ListViewItem(メッセージ))

    End Sub

    ''' <summary>
    ''' While writing is in progress, closing is refused unless the user chooses to force the
    ''' program to end.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If 書込中SW = 1 Then
            Dim ANSWER As Integer
            MsgBox("現在書き込み中なので終了できません。" & vbCrLf & "書込み中止ボタンを押して書き込みが終了してから終了させてください")
            ' The first box is only a notice. This Yes/No box decides whether the process is
            ' ended.
            ANSWER = MessageBox.Show("現在書き込み中なので終了できません。" & Chr(13) & "強制終了しますか?", "書込み中止", MessageBoxButtons.YesNo)
            If ANSWER = DialogResult.Yes Then
                MsgBox("強制終了しますので、吸出し機本体はＵＳＢケーブルから抜いて、起動後再接続して下さい。")
                ' Environment.Exit ends the process with code 10 right away, without closing the
                ' USB handle first.
                Environment.Exit(10)
            End If
            ' When the user answers No, the close is cancelled and the form stays open.
            e.Cancel = True
            Exit Sub
        End If

        ' In a normal close the device is closed here and the flag is reset, so the later
        ' ApplicationExit handler finds nothing left to close.
        If オープンＳＷ = 1 Then
            Call DLL_USB_CLOSE(CUSB_HANDLE)
            オープンＳＷ = 0
        End If

        マルチカート作成中 = 0

    End Sub

    ''' <summary>
    ''' Each ROM drop handler follows the same pattern for its own slot number; this one is for slot
    ''' 0.
    ''' </summary>
    Private Sub TextBox_DragDrop0(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index0.DragDrop
        Try
            ' Only the first dropped file is used. Its path is stored before the extension check,
            ' so a rejected file still replaces FILENAME for the slot.
            FILENAME(0) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(0))
            ' The compare ignores case, so ".SMC", ".Sfc" and similar are accepted. Files with any
            ' other extension are skipped without a message.
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                ' The bytes read are kept in two places, the slot's own variable and
                ' SMC_ROM_FILE(n), before 読込 handles them for that slot index.
                SMC_ROM_FILE0 = file_read(FILENAME(0), SMC_ROM_FILE0)
                SMC_ROM_FILE(0) = SMC_ROM_FILE0
                読込(SMC_ROM_FILE0, 0)
            End If
        Catch ex As Exception
            ' Any failure while reading or handling the file, including a drop that holds no file
            ' list, ends with this one generic error box.
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 1.
    ''' </summary>
    Private Sub TextBox_DragDrop1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index1.DragDrop
        Try
            FILENAME(1) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(1))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE1 = file_read(FILENAME(1), SMC_ROM_FILE1)
                SMC_ROM_FILE(1) = SMC_ROM_FILE1
                読込(SMC_ROM_FILE1, 1)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 2.
    ''' </summary>
    Private Sub TextBox_DragDrop2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index2.DragDrop
        Try
            FILENAME(2) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(2))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE2 = file_read(FILENAME(2), SMC_ROM_FILE2)
                SMC_ROM_FILE(2) = SMC_ROM_FILE2
                読込(SMC_ROM_FILE2, 2)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 3.
    ''' </summary>
    Private Sub TextBox_DragDrop3(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index3.DragDrop
        Try
            FILENAME(3) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(3))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE3 = file_read(FILENAME(3), SMC_ROM_FILE3)
                SMC_ROM_FILE(3) = SMC_ROM_FILE3
                読込(SMC_ROM_FILE3, 3)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 4.
    ''' </summary>
    Private Sub TextBox_DragDrop4(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index4.DragDrop
        Try
            FILENAME(4) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(4))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE4 = file_read(FILENAME(4), SMC_ROM_FILE4)
                SMC_ROM_FILE(4) = SMC_ROM_FILE4
                読込(SMC_ROM_FILE4, 4)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 5.
    ''' </summary>
    Private Sub TextBox_DragDrop5(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index5.DragDrop
        Try
            FILENAME(5) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(5))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE5 = file_read(FILENAME(5), SMC_ROM_FILE5)
                SMC_ROM_FILE(5) = SMC_ROM_FILE5
                読込(SMC_ROM_FILE5, 5)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 6.
    ''' </summary>
    Private Sub TextBox_DragDrop6(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index6.DragDrop
        Try
            FILENAME(6) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(6))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE6 = file_read(FILENAME(6), SMC_ROM_FILE6)
                SMC_ROM_FILE(6) = SMC_ROM_FILE6
                読込(SMC_ROM_FILE6, 6)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as slot 0, for slot 7.
    ''' </summary>
    Private Sub TextBox_DragDrop7(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_index7.DragDrop
        Try
            FILENAME(7) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME(7))
            If StrComp(hou, ".smc", CompareMethod.Text) = 0 Or StrComp(hou, ".sfc", CompareMethod.Text) = 0 Then
                SMC_ROM_FILE7 = file_read(FILENAME(7), SMC_ROM_FILE7)
                SMC_ROM_FILE(7) = SMC_ROM_FILE7
                読込(SMC_ROM_FILE7, 7)
            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Each bitmap drop handler follows the same pattern for slots 1 and up; this one is for slot
    ''' 1.
    ''' </summary>
    Private Sub TextBox_DragDrop11(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap1.DragDrop
        Try
            FILENAME_BITMAP(1) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME_BITMAP(1))
            ' This compare is case-sensitive, unlike the ROM compare. Only ".bmp" and ".BMP" are
            ' accepted, so a file ending in ".Bmp" is skipped without a message.
            If hou = ".bmp" OrElse hou = ".BMP" Then
                bitmap1 = file_read(FILENAME_BITMAP(1), bitmap1)
                bitmap(1) = bitmap1

                ' The path, the bytes just read and the slot number are passed on for checking
                ' after the buffer and bitmap(n) have already been replaced.
                Call ビットマップエラー確認(FILENAME_BITMAP(1), bitmap1, 1)

            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the slot 1 bitmap handler, for slot 2.
    ''' </summary>
    Private Sub TextBox_DragDrop12(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap2.DragDrop
        Try
            FILENAME_BITMAP(2) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME_BITMAP(2))
            If hou = ".bmp" OrElse hou = ".BMP" Then
                bitmap2 = file_read(FILENAME_BITMAP(2), bitmap2)
                bitmap(2) = bitmap2

                Call ビットマップエラー確認(FILENAME_BITMAP(2), bitmap2, 2)

            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the slot 1 bitmap handler, for slot 3.
    ''' </summary>
    Private Sub TextBox_DragDrop13(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap3.DragDrop
        Try
            FILENAME_BITMAP(3) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME_BITMAP(3))
            If hou = ".bmp" OrElse hou = ".BMP" Then
                bitmap3 = file_read(FILENAME_BITMAP(3), bitmap3)
                bitmap(3) = bitmap3

                Call ビットマップエラー確認(FILENAME_BITMAP(3), bitmap3, 3)

            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the slot 1 bitmap handler, for slot 4.
    ''' </summary>
    Private Sub TextBox_DragDrop14(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap4.DragDrop
        Try
            FILENAME_BITMAP(4) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME_BITMAP(4))
            If hou = ".bmp" OrElse hou = ".BMP" Then
                bitmap4 = file_read(FILENAME_BITMAP(4), bitmap4)
                bitmap(4) = bitmap4

                Call ビットマップエラー確認(FILENAME_BITMAP(4), bitmap4, 4)

            End If
        Catch ex As Exception
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the slot 1 bitmap handler, for slot 5.
    ''' </summary>
    Private Sub TextBox_DragDrop15(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox_bitmap5.DragDrop
        Try
            FILENAME_BITMAP(5) = (e.Data.GetData(DataFormats.FileDrop)(0))
            Dim hou As String
            hou = System.IO.Path.GetExtension(FILENAME_BITMAP(5))
            If hou = ".bmp" OrElse hou = ".BMP" Then
                bitmap5 = file_read(FILENAME_BITMAP(5), bitmap5)
                bitmap(5) = bitmap5
                Call ビットマップエラー確認(FILENAME_BITMAP(5), bitmap5, 5)
            End If
        Catch ex As Exception
            ' As in the other handlers, any exception ends the drop with the generic error box,
            ' and whatever was assigned before the failure stays in place.
            MsgBox("エラーが発生しました。現在の作業を中止します。", MsgBoxStyle.Critical, "エラー")
        End Try
    End Sub

End Class
