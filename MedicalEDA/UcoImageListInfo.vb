''' <summary>
''' Usercontrol - zur Anzeige der Datums- und Gruppeninformationen einer Bildliste
''' </summary>
''' <remarks></remarks>
Public Class UcoImageListInfo
    ''' <summary>
    ''' Default label for the catch-all date node; _Datums_Info_laden replaces it with the text read
    ''' from the language file before the node is created.
    ''' </summary>
    Dim tmpnamealle As String = "Alle"
    ''' <summary>
    ''' Re-entry guard: while True, both tree handlers return at once. The loaders and handlers set
    ''' Checked themselves, and each such change raises AfterCheck again.
    ''' </summary>
    Dim isloadinginfos As Boolean = False
    ''' <summary>
    ''' Raised after a node is checked or selected. Section is the parent node's text, or "" for a
    ''' root. Item is the node's text. xtreview is the GetCheck result. xValue is always True here.
    ''' _ListIndex is the node's index within its parent, and the last argument is the current
    ''' _ListInfoInhalt.
    ''' </summary>
    Public Event _ListInfoAfterSelect(ByVal Section As String, ByVal Item As String, ByVal xtreview As List(Of TreeNode), ByVal xValue As Boolean, ByVal _ListIndex As Integer, ByVal _ListInfoInhalt As String)
    ''' <summary>
    ''' auch nicht-auto-Eigenschaft
    ''' </summary>
    ''' <remarks></remarks>
    Private _myListInfoInhalt As String
    Property _ListInfoInhalt() As String
        Get
            Return _myListInfoInhalt
        End Get
        Set(value As String)
            _myListInfoInhalt = value
        End Set
    End Property

    Private isitemclick As Boolean = False
    ''' <summary>
    ''' Set by _Init before _SetLayout runs, because _SetLayout reads it to decide whether the tree
    ''' gets icons.
    ''' </summary>
    Private isSample As Boolean = False

    ''' <summary>
    ''' With nurAlleGruppen the tree holds only the tab groups, and the first group is selected.
    ''' Selecting it raises AfterSelect, so the host receives an event straight away. Otherwise the
    ''' date and group tree is built, and NurGruppen leaves out the date nodes.
    ''' </summary>
    Public Sub _Init(Optional ByVal NurGruppen As Boolean = False, Optional ByVal nurAlleGruppen As Boolean = False, Optional ByVal isSampleFolder As Boolean = False)
        On Error Resume Next
        isSample = isSampleFolder
        _SetLayout()
        If nurAlleGruppen Then
            _GroupInfoLaden(False)
            trv_info.SelectedNode = trv_info.Nodes.Item(0).Nodes.Item(0)
        Else
            _Datums_Info_laden(NurGruppen)
        End If

    End Sub
    ''' <summary>
    ''' Builds two roots. Nodes(0) is the current folder: child 0 is the catch-all node, followed by
    ''' one node per distinct file date. Nodes(1) holds one node per picture group found in the
    ''' folder's files. The handlers rely on these indices.
    ''' </summary>
    Private Sub _Datums_Info_laden(Optional ByVal NurGruppen As Boolean = False)
        Dim tmpg As String = "*Gruppe*"
        Dim liste As New ListBox
        Dim PictInfo As _PictInfo_Struct = Nothing
        On Error Resume Next
        isloadinginfos = True
        ' Only .Directory is used from this FileInfo, so the files listed are those in the folder
        ' that contains the current data path.
        Dim speicherpath As New IO.FileInfo(mdlVariablen._BELLATIA_Main_Config.Datenpfad_aktuell)
        Dim fs As Int64
        fs = 0
        Dim fi As IO.FileInfo
        Dim h As Int64
        Dim Eintrag, Eintrag_vorher As String
        Dim Now_z As Integer
        'Listbox muss mind. 18 sein sonst schmiert Win XP bei der Anzeige ab.
        If trv_info.ItemHeight < 18 Then
            trv_info.ItemHeight = 18
        End If
       
        ' A reload discards every node, including existing check marks.
        trv_info.Nodes.Clear()
        'hauptaufbau der einträge
        Dim dategruppe As TreeNode
        dategruppe = trv_info.Nodes.Add(mdlVariablen._BELLATIA_Main_Config.Aktueller_Ordner)

        'einträge aus sprachdatei
        mdlSprache.Sprache_lesen("EDAVMain_FileListeAlle")
        tmpnamealle = mdlVariablen._BELLATIA_Sprache.Text
        mdlSprache.Sprache_lesen("EDAVMain_FileListeGruppe")
        tmpg = mdlVariablen._BELLATIA_Sprache.Text
        With dategruppe
            Dim x = .Nodes.Add(tmpnamealle)
            ' The catch-all node starts checked, so by default nothing is filtered.
            x.Checked = True
            If NurGruppen Then
                ' Skips the date nodes entirely. The catch-all node stays as the only child of the
                ' folder root.
                GoTo weiter
            End If
            If mdlVariablen._BELLATIA_Main_Config.SortBrowserDesc Then 'Changed @09.02.2015: fehlerkorrektur von sortierten sorten
                Dim anzahl As Long
                Dim ldatum, Ldat As String
                Dim ldate As Date
                Dim nDate As IO.FileInfo
                Dim ndat As Date
                liste.Items.Clear()
                nDate = New IO.FileInfo(mdlVariablen._BELLATIA_Main_Config._currentFolder)
                ldatum = ""
                Ldat = ""
                For Each fi In speicherpath.Directory.GetFiles
                    ' Files ending in .db, in any letter case, are skipped.
                    If UCase(fi.Extension) <> ".DB" Then
                        ' Eindeutige Liste erstellen
                        ndat = fi.LastWriteTime.Date
                        Ldat = Format(ndat.ToString, "Short Date")
                        ' The key is built from year, month and day of the last write time, each
                        ' passed through fill0. The substring positions used later read it back as
                        ' 4 year, 2 month and 2 day characters. Example: 5 March 2015 gives
                        ' "20150305".
                        Ldat = fill0(fi.LastWriteTime.Year.ToString, 4)
                        Ldat &= fill0(fi.LastWriteTime.Month.ToString, 2)
                        Ldat &= fill0(fi.LastWriteTime.Day.ToString, 2)
                    End If
                    ' Only repeats of the previous file's date are dropped here. Remaining
                    ' duplicates become neighbours after sorting and are removed in the loop
                    ' below.
                    If ldatum = Ldat Then
                    Else
                        liste.Items.Add(Ldat)
                    End If
                    ldatum = Ldat
                Next
                ' ListBox sorting is by string. Because the key is fixed-width digits, string
                ' order equals date order, for example "20141231" before "20150101".
                liste.Sorted = True
                liste.Refresh()
                liste.SelectionMode = SelectionMode.One
                Dim s As Integer
                ldatum = ""
                ' Walks the sorted list from the last item back to the first, so the newest date
                ' gets the first node below the catch-all node.
                For h = 1 To liste.Items.Count
                    liste.SetSelected(liste.Items.Count - h, True)
                    If ldatum <> liste.SelectedItem Then
                        ' Rebuilds "dd.MM.yyyy" from the key ("20150305" becomes "05.03.2015"),
                        ' converts it with CDate and shows it as a short date.
                        .Nodes.Add(Format(CDate(liste.SelectedItem.ToString.Substring(6, 2) & "." & liste.SelectedItem.ToString.Substring(4, 2) & "." & liste.SelectedItem.ToString.Substring(0, 4)), "Short Date"))
                    End If

                    ldatum = liste.SelectedItem
                Next
            Else
                Dim anzahl As Long
                Dim ldatum, Ldat As String
                Dim ldate As Date
                Dim nDate As IO.FileInfo
                Dim ndat As Date
                liste.Items.Clear()
                nDate = New IO.FileInfo(mdlVariablen._BELLATIA_Main_Config._currentFolder)
                ldatum = ""
                Ldat = ""
                For Each fi In speicherpath.Directory.GetFiles
                    If UCase(fi.Extension) <> ".DB" Then

                        ' Eindeutige Liste erstellen
                        ndat = fi.LastWriteTime.Date
                        Ldat = Format(ndat.ToString, "Short Date")
                        Ldat = fill0(fi.LastWriteTime.Year.ToString, 4)
                        Ldat &= fill0(fi.LastWriteTime.Month.ToString, 2)
                        Ldat &= fill0(fi.LastWriteTime.Day.ToString, 2)

                    End If
                    If ldatum = Ldat Then
                    Else
                        liste.Items.Add(Ldat)
                    End If
                    ldatum = Ldat
                Next
                liste.Sorted = True
                liste.Refresh()
                liste.SelectionMode = SelectionMode.One
                Dim s As Integer
                ldatum = ""
                ' Ascending branch: items are read by index from 0 upward, so the oldest date
                ' comes first.
                For h = 0 To liste.Items.Count - 1
                    liste.SetSelected(liste.Items.Count - h, True)
                    ' Duplicates are detected by comparing the rebuilt "dd.MM.yyyy" text with the
                    ' one from the previous item.
                    If ldatum <> liste.Items(h).ToString.Substring(6, 2) & "." & liste.Items(h).ToString.Substring(4, 2) & "." & liste.Items(h).ToString.Substring(0, 4) Then
                        .Nodes.Add(Format(CDate(liste.Items(h).ToString.Substring(6, 2) & "." & liste.Items(h).ToString.Substring(4, 2) & "." & liste.Items(h).ToString.Substring(0, 4)), "Short Date"))

                    End If

                    ldatum = liste.Items(h).ToString.Substring(6, 2) & "." & liste.Items(h).ToString.Substring(4, 2) & "." & liste.Items(h).ToString.Substring(0, 4)
                Next
            End If
        End With
weiter:

        ' Second root: the group section, captioned from the language file.
        dategruppe = trv_info.Nodes.Add(tmpg)
        'details einträge
        Dim anzahl_GruppeBrowser As Integer
        Dim anzahl_SubGruppen As Integer
        ' Arrays run from 0 to 100, giving 101 slots for known captions, for groups not in the
        ' table, and for the flags marking which known captions occur.
        Dim GruppenCaption(100) As String
        Dim AndereGruppen(100) As String
        Dim ZugeordneteGruppe(100) As Boolean
        Dim andereLaufvariable As Integer = 0

        Dim DataTable As New DataTable
        For h = 0 To 100
            GruppenCaption(h) = ""
            AndereGruppen(h) = ""
            ZugeordneteGruppe(h) = False
        Next
        ' Known group captions, in the table's sort order. Their position decides the order of the
        ' group nodes.
        Eintrag = "Select stext,nummer from s_texte where Art = 1001 order by sortierung"
        mdlDatenbank.DB_Open()

        mdlDatenbank.DB_Command(Eintrag, "S", DataTable)
        h = 0
        Dim dr As DataRow
        For Each dr In DataTable.Rows
            GruppenCaption(h) = dr("stext").ToString
            h += 1
        Next dr
        'Eindeutige Liste erstellen
        Dim EintragVorhanden As Boolean = False

        For Each fi In speicherpath.Directory.GetFiles
            Eintrag = ""
            ' Reads the picture record for each file, keyed by the name passed through
            ' ThumNailExtentfernen and filenamefromfilepath, and by the current patient number.
            ' Only the group field is used.
            Call _pic_infos_lesen_Result(filenamefromfilepath(ThumNailExtentfernen(fi.Name)), "", PictInfo, mdlVariablen._BELLATIA_Main_Config.PatientData_PAT_NUMMER)
            Eintrag = PictInfo.gruppe
            ' Files with an empty or blank group add no node.
            If Len(Trim(Eintrag)) > 0 Then
                EintragVorhanden = False
                For h = 0 To 100
                    ' Marks a known caption as used; a caption listed twice in the table is marked
                    ' in both slots.
                    If GruppenCaption(h) = Eintrag Then
                        ZugeordneteGruppe(h) = True
                        EintragVorhanden = True
                    End If
                Next
                For h = 0 To 100
                    If AndereGruppen(h) = Eintrag Then
                        EintragVorhanden = True
                    End If
                Next
                ' Groups not in the caption table are kept once each, in the order the files first
                ' show them.
                If EintragVorhanden = False Then
                    AndereGruppen(andereLaufvariable) = Eintrag
                    andereLaufvariable += 1
                End If
            End If
        Next
        With dategruppe
            For h = 0 To 100
                ' Known groups come first, in table order, and only those that occur in at least
                ' one file. Unknown groups follow.
                If Len(Trim(GruppenCaption(h))) > 0 And ZugeordneteGruppe(h) = True Then
                    .Nodes.Add(GruppenCaption(h))
                End If
            Next
            For h = 0 To 100
                If Len(Trim(AndereGruppen(h))) > 0 Then
                    .Nodes.Add(AndereGruppen(h))
                End If
            Next
            trv_info.ExpandAll()
        End With
        ' Cleared last, so the check changes made while building raise no events.
        isloadinginfos = False
    End Sub
    Private Sub _GroupInfoLaden(ByVal _Checkboxstyle As Boolean)
        Dim datagruppe As New DataTable
        trv_info.Nodes.Clear()

        ' Checkboxes are shown only when the caller asks for them. GetCheck then reports checked
        ' nodes instead of the selected node.
        trv_info.CheckBoxes = _Checkboxstyle
        Dim tmpd As TreeNode = trv_info.Nodes.Add("DEMO")
        Dim tmps As String = "Select * from s_tabreiter where art = 2 order by sortierung"
        DB_Command(tmps, "S", datagruppe)

        ' With no rows the tree keeps only the root node and is not expanded.
        If datagruppe.Rows.Count = 0 Then Exit Sub
        For Each item In datagruppe.Rows
            tmpd.Nodes.Add(item("stext").ToString)
        Next
        trv_info.ExpandAll()
    End Sub
    Private Sub _SetLayout()
        ' The colours and font are the dark scheme's; the default look keeps the controls' own.
        If _Layout._ChangeLayout Then
        Me.BackColor = _Layout._FormBackColor
        ' Only direct children of the control are restyled; the tree's own nodes keep their
        ' colours.
        For Each ctr As Control In Me.Controls
            ctr.Font = _Layout._Font
            If ctr.GetType = GetType(System.Windows.Forms.Label) Then
                ctr.BackColor = _Layout._LabelBackcolor
                ctr.ForeColor = _Layout._LabelForecolor
            ElseIf ctr.GetType = GetType(System.Windows.Forms.TextBox) Then
                ctr.BackColor = _Layout._TextboxBackcolor
                ctr.ForeColor = _Layout._TextboxForecolor
            ElseIf ctr.GetType = GetType(System.Windows.Forms.CheckBox) Then
                ctr.BackColor = _Layout._CheckboxBackcolor
                ctr.ForeColor = _Layout._CheckboxForecolor
            ElseIf ctr.GetType = GetType(System.Windows.Forms.ComboBox) Then
                ctr.BackColor = _Layout._ComboboxBackcolor
                ctr.ForeColor = _Layout._ComboboxForecolor
            ElseIf ctr.GetType = GetType(System.Windows.Forms.Button) Then
                ctr.BackColor = _Layout._ButtonBackcolor
                ctr.ForeColor = _Layout._ButtonForecolor
            ElseIf ctr.GetType = GetType(System.Windows.Forms.DataGridView) Then
                ctr.BackColor = _Layout._DataGridViewBackcolor
                ctr.ForeColor = _Layout._DataGridViewForecolor
            Else
                ctr.BackColor = _Layout._Backcolor
                ctr.ForeColor = _Layout._Forecolor
            End If
        Next ctr
        End If

        ' Sample folders get icons: image 0 for unselected nodes and image 1 for the selected one.
        If isSample Then
            trv_info.ImageList = V_ImageList_16
            trv_info.ImageIndex = 0
            trv_info.SelectedImageIndex = 1
        End If
    End Sub
    Private Sub trv_info_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trv_info.AfterCheck
        On Error Resume Next
        If isloadinginfos Then
            Exit Sub
        End If
        Dim n As TreeNode = e.Node
        isloadinginfos = True
        ' Checking the catch-all node, matched by text, clears every other date node and every
        ' group node, so "all" stands alone.
        If n.Text = trv_info.Nodes.Item(0).Nodes.Item(0).Text Then
            ClearDateNodes(1)
            ClearGroupNodes()
        Else
            ' Checking a date node unchecks the catch-all node and every group, so date and group
            ' filters never mix.
            If n.Parent IsNot Nothing AndAlso n.Parent.Text = trv_info.Nodes.Item(0).Nodes.Item(0).Parent.Text Then
                trv_info.Nodes.Item(0).Nodes.Item(0).Checked = False
                ClearGroupNodes()
            Else
                ' Checking a group unchecks every date node, including the catch-all node at index
                ' 0.
                If n.Parent IsNot Nothing AndAlso n.Parent.Text = trv_info.Nodes.Item(1).Nodes.Item(0).Parent.Text Then
                    ClearDateNodes(0)

                End If
            End If
        End If
        isloadinginfos = False

        ' Raised after the flag is reset, so the host may change the tree in its handler.
        RaiseEvent _ListInfoAfterSelect(If(n.Parent Is Nothing, "", n.Parent.Text), n.Text, GetCheck(trv_info.Nodes), True, e.Node.Index, _myListInfoInhalt)

    End Sub
    ''' <summary>
    ''' A selection toggles the node's check mark. Because the flag is set first, the resulting
    ''' AfterCheck returns at once, and only this handler raises the event.
    ''' </summary>
    Private Sub trv_info_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trv_info.AfterSelect
        On Error Resume Next

        If isloadinginfos Then
            Exit Sub
        End If
        isloadinginfos = True
        Dim n As TreeNode = trv_info.SelectedNode
        If n.Checked Then
            n.Checked = False
        Else
            n.Checked = True
        End If

        If n.Text = trv_info.Nodes.Item(0).Nodes.Item(0).Text Then
            ClearDateNodes(1)
            ' Selecting the catch-all node always leaves it checked, even when the toggle above
            ' had just cleared it.
            trv_info.Nodes.Item(0).Nodes.Item(0).Checked = True
            ClearGroupNodes()
        Else
            If n.Parent IsNot Nothing AndAlso n.Parent.Text = trv_info.Nodes.Item(0).Nodes.Item(0).Parent.Text Then
                trv_info.Nodes.Item(0).Nodes.Item(0).Checked = False
                ClearGroupNodes()
            Else
                If n.Parent IsNot Nothing AndAlso n.Parent.Text = trv_info.Nodes.Item(1).Nodes.Item(0).Parent.Text Then
                    ClearDateNodes(0)

                End If
            End If
        End If
        sender.text()

        RaiseEvent _ListInfoAfterSelect(If(n.Parent Is Nothing, "", n.Parent.Text), n.Text, GetCheck(trv_info.Nodes), True, e.Node.Index, _myListInfoInhalt)
        isloadinginfos = False
        isitemclick = False

    End Sub
    ''' <summary>
    ''' Walks the tree depth-first, with a parent before its children. Without checkboxes it
    ''' collects the selected node; with checkboxes, every checked node at any level, roots
    ''' included.
    ''' </summary>
    Private Function GetCheck(node As TreeNodeCollection) As List(Of TreeNode)
        Dim nameTable As New List(Of TreeNode)
        'Click on the node which you checked or unchecked.

        If trv_info.CheckBoxes = False Then
            For Each n As TreeNode In node
                If (n.IsSelected) Then
                    nameTable.Add(n)
                End If
                nameTable.AddRange(GetCheck(n.Nodes))
            Next
        Else
            For Each n As TreeNode In node
                If (n.Checked) Then
                    nameTable.Add(n)
                End If
                nameTable.AddRange(GetCheck(n.Nodes))
            Next
        End If
        Return nameTable
    End Function
    Private Sub UcoImageListInfo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub UcoImageListInfo_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the tree as tall as the control whenever the control is resized.
        trv_info.Height = Me.Height
    End Sub
    Private Sub trv_info_Click(sender As Object, e As System.EventArgs) Handles trv_info.Click
    End Sub

    ''' <summary>
    ''' Unchecks every date node except the catch-all node at index 0, like ClearDateNodes(1).
    ''' </summary>
    Private Sub CheckAllNode()
        On Error Resume Next
        Dim i As Integer
        For i = 1 To trv_info.Nodes.Item(0).Nodes.Count - 1
            If trv_info.Nodes.Item(0).Nodes(i).Checked = True Then
                trv_info.Nodes.Item(0).Nodes(i).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Art is the first child index to clear under the folder root: 1 keeps the catch-all node's
    ''' state, 0 clears it as well.
    ''' </summary>
    Private Sub ClearDateNodes(ByVal Art As Integer)
        Dim i As Integer
        For i = Art To trv_info.Nodes.Item(0).Nodes.Count - 1
            If trv_info.Nodes.Item(0).Nodes(i).Checked = True Then
                trv_info.Nodes.Item(0).Nodes(i).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every group node under the second root. Only the tree built by _Datums_Info_laden
    ''' has that second root.
    ''' </summary>
    Private Sub ClearGroupNodes()
        Dim i As Integer
        For i = 0 To trv_info.Nodes.Item(1).Nodes.Count - 1
            If trv_info.Nodes.Item(1).Nodes(i).Checked = True Then
                trv_info.Nodes.Item(1).Nodes(i).Checked = False
            End If
        Next
    End Sub

End Class
