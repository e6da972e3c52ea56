' Loads a device configuration file into the form and keeps the CAN ID filter list in step with
' the mCFG byte buffer. Loading and adding put rows into lvFilter_V3 and raise mFilterGroup_V3,
' and each change ends in refresh_Filter, which packs the rows into mCFG; ShowCFG goes the other
' way. mFilterGroup_V3 must equal the row count, because rows are indexed by it. In mCFG byte 15
' holds the enable flag, byte 31 the group count, and each group takes eight bytes from 32.
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Imports Microsoft
Imports System.Runtime
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows 窗体设计器生成的代码 "

#End Region
    ''' <summary>
    ''' Reads the chosen file through ReadINI once per key and fills the device tree, the
    ''' communication and CAN list views and the filter list; an absent key comes back as an empty
    ''' string.
    ''' </summary>
    Private Sub btnOpen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim iFile As Integer
        Dim i As Integer

        Me.OpenFileDialog1.InitialDirectory = Application.StartupPath
        Me.OpenFileDialog1.Filter = "All files (*.cfg)|*.cfg"
        Me.OpenFileDialog1.FilterIndex = 2
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.FileName = ""


        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim mFile As String = OpenFileDialog1.FileName
            Dim mDeviceName As String = ReadINI(mFile, "Setting", "SN")
            ' The tree is built only when empty, so opening a second file keeps the first file's
            ' device name.
            If TreeViewDevices.Nodes.Count = 0 Then
                TreeViewDevices.Nodes.Add("1", mDeviceName, 1, 1)
                TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice1)
                TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice2)
                TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice3)
                TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice4)
                TreeViewDevices.Nodes.Item("1").ExpandAll()
            End If

            Me.newListViewComm()
            Me.ListViewComm.Items(0).SubItems(1).Text = ReadINI(mFile, mTVDevice1, "BlueTooth Name")
            Me.ListViewComm.Items(1).SubItems(1).Text = ReadINI(mFile, mTVDevice1, "BlueTooth Password")

            Me.ListViewComm.Items(2).SubItems(1).Text = ReadINI(mFile, mTVDevice1, "BlueTooth Address")

            Me.newListViewCan1()
            ' Each CAN row is looked up by the text in its own first column, under the section
            ' named by mTVDevice2.
            Me.ListViewCan1.Items(0).SubItems(1).Text = ReadINI(mFile, mTVDevice2, Me.ListViewCan1.Items(0).SubItems(0).Text)
            Me.ListViewCan1.Items(1).SubItems(1).Text = ReadINI(mFile, mTVDevice2, Me.ListViewCan1.Items(1).SubItems(0).Text)
            Me.ListViewCan1.Items(2).SubItems(1).Text = ReadINI(mFile, mTVDevice2, Me.ListViewCan1.Items(2).SubItems(0).Text)

            ' Val gives 0 for a missing or non-numeric count, which skips the loop and leaves the
            ' filter list empty.
            iFile = Val(ReadINI(mFile, "Filter", "num"))

            Me.mFilterGroup_V3 = 0
            Me.lvFilter_V3.Items.Clear()
            If iFile > 0 Then
                Dim cval As Long
                For i = 0 To iFile - 1
                    ' Keys come in numbered pairs: key 2i holds the start ID and 2i+1 the stop ID
                    ' of group i, both hex. Bit 0x40000000 of the start ID marks an extended group
                    ' and is stripped for display; refresh_Filter puts it back from the row type.
                    ' Example: "40000123" gives an Extended row showing 00000123.
                    cval = Convert.ToUInt32(ReadINI(mFile, "Filter", (i * 2).ToString), 16)
                    If (cval And &H40000000) = &H40000000 Then
                        Me.lvFilter_V3.Items.Add("Extended")
                        cval = cval And &H3FFFFFFF
                    Else
                        Me.lvFilter_V3.Items.Add("Standard")
                    End If
                    Me.lvFilter_V3.Items(i).SubItems.Add(String.Format("{0:X8}", cval))

                    ' The stop ID's flag bit is only stripped; the row type comes from the start
                    ' ID alone.
                    cval = Convert.ToUInt32(ReadINI(mFile, "Filter", (i * 2 + 1).ToString), 16)
                    If (cval And &H40000000) = &H40000000 Then
                        cval = cval And &H3FFFFFFF
                    End If
                    Me.lvFilter_V3.Items(i).SubItems.Add(String.Format("{0:X8}", cval))

                    Me.mFilterGroup_V3 = Me.mFilterGroup_V3 + 1
                    ' Called once per row so the count in mCFG grows with the list; each call
                    ' repacks every row added so far.
                    Me.refresh_Filter()
                Next
            End If

        End If
    End Sub



    ''' <summary>
    ''' The new row lands at index mFilterGroup_V3, so the counter must equal the row count. Start
    ''' and stop text are kept as typed and parsed as hex in refresh_Filter, so a row whose text
    ''' does not parse is not added.
    ''' </summary>
    Private Sub btnAddFilter_V3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFilter_V3.Click
        Try
            Convert.ToUInt32(txtStartID_V3.Text, 16)
            Convert.ToUInt32(txtStopID_V3.Text, 16)
        Catch
            MsgBox("Filter ID error")
            Exit Sub
        End Try
        ' refresh_Filter treats only the exact text "Extended" as extended, so any other combo
        ' text is packed as a standard group.
        Me.lvFilter_V3.Items.Add(cmbFilterMode_V3.Text)
        Me.lvFilter_V3.Items(mFilterGroup_V3).SubItems.Add(txtStartID_V3.Text)
        Me.lvFilter_V3.Items(mFilterGroup_V3).SubItems.Add(txtStopID_V3.Text)
        Me.mFilterGroup_V3 = Me.mFilterGroup_V3 + 1
        Me.refresh_Filter()
    End Sub


    Private Sub chkEnableFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableFilter.CheckedChanged
        Dim mItemList As ListView.SelectedListViewItemCollection
        Dim mtmp As ListViewItem
        Dim mStr As String

        Me.mCFG(15) = IIf(chkEnableFilter.Checked, 1, 0)

        If Me.chkEnableFilter.Checked Then
            Me.panelFilter_V3.Enabled = True
        Else
            Me.panelFilter_V3.Enabled = False

        End If

        mItemList = Me.ListViewComm.SelectedItems
        ' Only selected rows of ListViewCan1 are changed, and only while that list is shown; a row
        ' whose value really changes is painted with UpdateColor.
        If Me.ListViewCan1.Visible Then
            mItemList = Me.ListViewCan1.SelectedItems
            For Each mtmp In mItemList
                mStr = mtmp.SubItems(1).Text
                If Me.chkEnableFilter.Checked Then
                    mtmp.SubItems(1).Text = "1"
                Else
                    mtmp.SubItems(1).Text = "0"
                End If
                If mStr <> mtmp.SubItems(1).Text Then
                    mtmp.BackColor = Me.UpdateColor
                End If

            Next
        End If


    End Sub

    Private Sub btnDelFilter_V3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelFilter_V3.Click
        Dim mItemList As ListView.SelectedListViewItemCollection
        Dim mtmp As ListViewItem
        mItemList = Me.lvFilter_V3.SelectedItems
        For Each mtmp In mItemList
            Me.lvFilter_V3.Items(mtmp.Index).Remove()
            Me.mFilterGroup_V3 = Me.mFilterGroup_V3 - 1
        Next
        ' Bytes of groups past the new count stay in mCFG, but byte 31 now limits how many groups
        ' ShowCFG reads back.
        Me.refresh_Filter()
    End Sub
    Public Sub refresh_Filter()
        Dim i As Integer
        Dim mTmp As Byte = 0
        Dim mVal As UInt32
        ' Packs each row into eight bytes at 32 + 8i: start ID little-endian in bytes 0..3, stop
        ' ID in bytes 4..7, with 0x40 ORed into the top byte of both for an extended row. Example:
        ' Extended start 01ABCDEF gives EF CD AB 41.
        Me.mCFG(31) = Me.mFilterGroup_V3

        For i = 0 To Me.mFilterGroup_V3 - 1
            If Me.lvFilter_V3.Items(i).SubItems(0).Text = "Extended" Then
                mTmp = 64
            Else
                mTmp = 0
            End If
            ' The cell text is parsed as hex and text that is not valid hex throws here, which is
            ' why the add handler checks it first.
            mVal = Convert.ToUInt32(Me.lvFilter_V3.Items(i).SubItems(1).Text, 16)
            Me.mCFG(32 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(33 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(34 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(35 + i * 8) = mVal Mod 256
            Me.mCFG(35 + i * 8) = Me.mCFG(35 + i * 8) Or mTmp

            mVal = Convert.ToUInt32(Me.lvFilter_V3.Items(i).SubItems(2).Text, 16)
            Me.mCFG(36 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(37 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(38 + i * 8) = mVal Mod 256
            mVal = mVal \ 256
            Me.mCFG(39 + i * 8) = mVal Mod 256
            Me.mCFG(39 + i * 8) = Me.mCFG(39 + i * 8) Or mTmp

        Next
        Me.txtFilterGroup.Text = Me.mFilterGroup_V3.ToString
    End Sub

    Public Sub ShowCFG()
        Dim i As Integer
        Dim j As Integer
        Dim mVal As UInt32

        mVal = 0
        ' The group count comes from byte 31, so mCFG must already be filled when this runs.
        Me.mFilterGroup_V3 = Me.mCFG(31)
        Me.lvFilter_V3.Items.Clear()
        For i = 0 To Me.mFilterGroup_V3 - 1
            mVal = 0
            For j = 0 To 3
                ' Rebuilds the ID from the top byte down, reversing refresh_Filter: bytes EF CD AB
                ' 41 give 0x41ABCDEF, which has 0x40000000 set, so the row is Extended and shows
                ' 01ABCDEF.
                mVal = mVal * 256 + Me.mCFG(i * 8 + 35 - j)
            Next
            If (mVal And &H40000000) = &H40000000 Then
                Me.lvFilter_V3.Items.Add("Extended")
                mVal = mVal And &H3FFFFFFF
            Else
                Me.lvFilter_V3.Items.Add("Standard")
            End If
            Me.lvFilter_V3.Items(i).SubItems.Add(String.Format("{0:X8}", mVal))
            mVal = 0
            For j = 0 To 3
                mVal = mVal * 256 + Me.mCFG(i * 8 + 39 - j)
            Next
            ' As on load, the stop ID's flag is cleared and does not change the row type.
            If (mVal And &H40000000) = &H40000000 Then
                mVal = mVal And &H3FFFFFFF
            End If
            Me.lvFilter_V3.Items(i).SubItems.Add(String.Format("{0:X8}", mVal))

        Next
    End Sub

    Private Sub PanelModbus_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelModbus.Paint

    End Sub

    Private Sub cmbFilterMode_V3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilterMode_V3.SelectedIndexChanged

    End Sub
End Class
