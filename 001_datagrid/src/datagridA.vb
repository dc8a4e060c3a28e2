''' <summary>
''' Turns a field-metadata DataTable (one row per field: tabfield plus i_* columns for an entry
''' form, d_* columns for a grid) into WinForms controls, and turns entered values into SQL text.
''' input2012 keeps the metadata in _info and places one control per row on a panel, named "TTT"
''' plus the field name, which getcontrol later relies on. initdat2012, setvalue and listgroup2012
''' fill those controls, availability checks them, and getvalue feeds the insert and update
''' builders, so input2012 must run first. madedatagrid2012 keeps grid metadata in _dinfo and binds
''' a DataGridView to an empty typed table in dat. Other helpers fill lists, trees and settings, and
''' position forms.
''' </summary>
Public Class datagridA
    ''' <summary>
    ''' Only read and written through the tabstring property; no method here uses it.
    ''' </summary>
    Private _tabstring As String
    Private _dname As String
    Private _gridcaption As String
    ''' <summary>
    ''' DataSet that madedatagrid2012 adds its empty grid table to, under the name passed as
    ''' dataname; it is created on first read of the dat property.
    ''' </summary>
    Private _dat As DataSet
    Private _panel As Panel
    Private _mtop As Integer
    Private _mleft As Integer
    Private _ftop As Integer
    Private _fleft As Integer
    Private _datagrid As DataGridView
    Private _db As DB.DbBase
    ''' <summary>
    ''' Form metadata stored by input2012 (or the info setter); initdat2012, availability, the SQL
    ''' builders, enabledgroupbox2012 and setdefault all loop over its rows, so they need it set
    ''' first.
    ''' </summary>
    Private _info As DataTable
    ''' <summary>
    ''' Grid metadata stored by madedatagrid2012 and read by getsqlstring2012, which returns Nothing
    ''' while it is unset.
    ''' </summary>
    Private _dinfo As DataTable
    ''' <summary>
    ''' Last error text, written by listgroup2012, availability, insertrecord2012 and
    ''' user_parameter2012; availabilitys clears it before each check.
    ''' </summary>
    Private _StrError As String
    ''' <summary>
    ''' Passed by reference into EscapeQuotes, which leaves it unchanged.
    ''' </summary>
    Private m_lasterr As String

#Region "Property语句"
    ''' <summary>
    ''' A value of "mdb" (any case) makes getvalue wrap DateTimePicker values in # instead of single
    ''' quotes.
    ''' </summary>
    Private _datatype As String = "" ' 可以定义默认值，只要是常量表达式便可以有默认定义  
    ''' <summary>
    ''' These four public fields hold the state of the last getmd5 call: the provider, the hashed
    ''' bytes, the hash and its Base64 text.
    ''' </summary>
    Public result As String
    Public Md5Provider As System.Security.Cryptography.MD5CryptoServiceProvider
    Public bytValue As Byte()
    Public bytHash As Byte()
    Public Property datatype() As String

        Get
            Return _datatype
        End Get

        Set(ByVal Value As String)

            _datatype = Value

        End Set

    End Property
    ''' <summary>
    ''' Holds the message from the most recent failing call; it is not reset on success except by
    ''' availabilitys.
    ''' </summary>
    Public ReadOnly Property StrError() As String  ' 这里指定属性是只读的，外部无法修改
        Get
            Return _StrError
        End Get

    End Property
    Public Property dinfo() As DataTable

        Get
            Return _dinfo
        End Get

        Set(ByVal Value As DataTable)
            _dinfo = Value
        End Set

    End Property

    Public Property info() As DataTable

        Get
            Return _info
        End Get

        Set(ByVal Value As DataTable)
            _info = Value
        End Set

    End Property

    Public Property Database() As DB.DbBase

        Get
            Return _db
        End Get

        Set(ByVal Value As DB.DbBase)
            _db = Value
        End Set

    End Property

    ''' <summary>
    ''' A stored value of 0 is replaced by 20 and written back on the next read, so assigning 0
    ''' restores the default; input2012 uses it as the first row's Y position and as the Y position
    ''' after each column wrap.
    ''' </summary>
    Public Property padding_top() As Integer
        Get
            If IsNothing(_ftop) Or _ftop = 0 Then
                _ftop = 20
            End If
            Return _ftop
        End Get


        Set(ByVal Value As Integer)

            _ftop = Value

        End Set

    End Property

    ''' <summary>
    ''' Defaults to 480 when 0; input2012 uses it both as the starting X and as extra horizontal
    ''' space added on each column wrap in "X" layout, so one wrap moves right by padding_left plus
    ''' cwidth.
    ''' </summary>
    Public Property padding_left() As Integer
        Get
            If IsNothing(_fleft) Or _fleft = 0 Then
                _fleft = 480
            End If
            Return _fleft
        End Get

        Set(ByVal Value As Integer)

            _fleft = Value

        End Set

    End Property

    ''' <summary>
    ''' Defaults to 360 when 0; input2012 caps the panel height at this value before deciding when
    ''' an "X" layout wraps to a new column.
    ''' </summary>
    Public Property max_height() As Integer
        Get
            If IsNothing(_mtop) Or _mtop = 0 Then
                _mtop = 360
            End If
            Return _mtop
        End Get

        Set(ByVal Value As Integer)

            _mtop = Value

        End Set

    End Property

    ''' <summary>
    ''' Defaults to 80 when 0; input2012 caps the panel width at this value for the "Y" layout, so
    ''' with the defaults every visible row starts a new line (after one step X is already 600, past
    ''' 80).
    ''' </summary>
    Public Property max_width() As Integer
        Get
            If IsNothing(_mleft) Or _mleft = 0 Then
                _mleft = 80
            End If
            Return _mleft
        End Get

        Set(ByVal Value As Integer)

            _mleft = Value

        End Set

    End Property
    ''' <summary>
    ''' Created empty on first read when unset, so getmaxxy and the radio-button handlers see an
    ''' empty panel until input2012 has assigned the real one.
    ''' </summary>
    Public Property panel() As Panel
        Get

            If IsNothing(_panel) Then
                _panel = New Panel       '  编写get以判断指向对象是否为空在读取get环节保障安全
            End If

            Return _panel

        End Get

        Set(ByVal Value As Panel)

            _panel = Value

        End Set

    End Property

    Public Property tabstring() As String
        Get

            Return _tabstring

        End Get

        Set(ByVal Value As String)
            _tabstring = Value
        End Set

    End Property

    ''' <summary>
    ''' Reads as "defult" until a name is set; madedatagrid2012 sets the field and uses this
    ''' property to name and look up its grid table.
    ''' </summary>
    Public Property dname() As String
        Get
            If IsNothing(_dname) Then
                _dname = "defult"
            End If
            Return _dname

        End Get

        Set(ByVal Value As String)

            _dname = Value

        End Set

    End Property
    Private Property gridcaption() As String

        Get

            If IsNothing(_gridcaption) Then
                _gridcaption = "" '  编写get以判断指向对象是否为空在读取get环节保障安全
            End If

            Return _gridcaption

        End Get

        Set(ByVal Value As String)

            _gridcaption = Value

        End Set

    End Property

    ''' <summary>
    ''' Created on first read, so madedatagrid2012 can always add its table even if no DataSet was
    ''' assigned.
    ''' </summary>
    Public Property dat() As DataSet
        Get

            If IsNothing(_dat) Then
                _dat = New DataSet       '  编写get以判断指向对象是否为空在读取get环节保障安全
            End If

            Return _dat

        End Get

        Set(ByVal Value As DataSet)

            _dat = Value

        End Set

    End Property

    ''' <summary>
    ''' Created on first read; tt_lostfocus refreshes whatever grid this returns.
    ''' </summary>
    Public Property datagrid() As DataGridView

        Get
            If IsNothing(_datagrid) Then
                _datagrid = New DataGridView       '  编写get以判断指向对象是否为空在读取get环节保障安全
            End If

            Return _datagrid

        End Get

        Set(ByVal Value As DataGridView)

            _datagrid = Value

        End Set

    End Property
#End Region

    ''' <summary>
    ''' Clears the rows but keeps the columns of the named table; looking up a missing name in
    ''' DataTableCollection returns Nothing, so an absent table is skipped.
    ''' </summary>
    Sub cleatable(ByVal dat As DataSet, ByVal tablename As String)
        If Not dat.Tables(tablename) Is Nothing Then
            dat.Tables(tablename).Clear()
        End If


    End Sub
    ''' <summary>
    ''' Removes the named table if present; madedatagrid2012 calls this so its new table can be
    ''' added under the same name without a duplicate-name error.
    ''' </summary>
    Sub deletetable(ByVal dat As DataSet, ByVal tablename As String)
        If Not dat.Tables(tablename) Is Nothing Then
            dat.Tables.Remove(tablename)
        End If

    End Sub
    ''' <summary>
    ''' Joins every tabfield in _dinfo into a comma list, prefixing fields that have no dot with tn.
    ''' Example: tn "a" becomes "a.", and rows "id" and "b.name" give "a.id,b.name". A tn that
    ''' already contains a dot is used unchanged, so it must end with the dot to form valid names.
    ''' </summary>
    Public Function getsqlstring2012(Optional ByVal tn As String = "") As String
        '生成view要求的getsql语句
        Dim str As String = ""
        Dim icount As Integer

        ' Without grid metadata there is nothing to list; an empty _dinfo gives an empty string
        ' instead.
        If _dinfo Is Nothing Then Return Nothing

        If tn.Trim.Length > 0 Then
            If tn.IndexOf(".") < 0 Then tn = tn + "."
        End If

        For icount = 0 To _dinfo.Rows.Count - 1

            If _dinfo.Rows(icount)("tabfield").ToString.IndexOf(".") < 0 Then

                str = str & tn & Trim(_dinfo.Rows(icount)("tabfield").ToString) & ","
            Else

                str = str & Trim(_dinfo.Rows(icount)("tabfield").ToString) & ","
            End If

        Next
        ' Drops the trailing comma left by the loop; the length check keeps Mid from getting a
        ' length of -1 when there were no rows.
        If Len(str) > 0 Then
            str = Mid(str, 1, Len(str) - 1)
        End If
        Return str

    End Function

    ''' <summary>
    ''' Copies the first row of db into the controls inside groupbox1, one per metadata row in idb,
    ''' then sets which ones can be edited. type "E" means edit mode, where i_enable decides; other
    ''' modes disable text boxes but leave checked list boxes enabled. Returns False and stores a
    ''' message when any step throws, for example when db has no rows.
    ''' </summary>
    Public Function listgroup2012(ByVal db As DataTable, ByVal groupbox1 As Object, ByVal idb As DataTable, Optional ByVal type As String = "D") As Boolean
        '取回单值的location
        Dim i As Short
        Dim field As Object
        Dim mc As Object
        Dim iresult As Boolean = False
        Dim ob As String

        Try
            For i = 0 To idb.Rows.Count - 1

                field = idb.Rows(i)("tabfield")

                ' Reduces "table.col as alias" to the alias and "table.col" to "col", the same way
                ' input2012 named the controls; e.g. "a.price as p" becomes "p".
                If field.IndexOf(" as ") > 0 Then field = field.Substring(field.IndexOf(" as ") + 4)
                If field.IndexOf(".") > 0 Then field = field.Substring(field.IndexOf(".") + 1)

                ' Controls are found by the "TTT" prefix in groupbox1's direct children; a missing
                ' control makes the following lines throw, which ends the whole loop in the Catch.
                mc = getcontrol(groupbox1, field)
                ' DBNull becomes an empty string so setvalue clears the control instead of
                ' failing.
                ob = IIf(Not IsDBNull(db.Rows(0).Item(field)), db.Rows(0).Item(field), "")
                setvalue(mc, ob)
                mc.enabled = True

                '修改数据不提示不可修改项！                
                If UCase(type) = "E" And idb.Rows(i).Item("i_enable") <> False Then
                    mc.enabled = True
                Else

                    If mc.GetType().Name.ToUpper = "TEXTBOX" Then
                        mc.enabled = False
                    ElseIf mc.GetType().Name.ToUpper = "CHECKEDLISTBOX" Then
                        mc.enabled = True
                    Else
                        mc.enabled = False
                    End If

                End If

            Next
            iresult = True
        Catch ex As Exception
            MsgBox(ex.Message & "[listgroup2012]")
            _StrError = "[listgroup2012] 表纪录为0：" & ex.Message
        End Try

        ' Runs even after an error, and walks _info rather than idb, so _info must describe the
        ' same controls. The comparison here is case-sensitive: only "E" passes True.
        enabledgroupbox2012(groupbox1, IIf(type = "E", True, False))
        groupbox1.visible = True
        Return iresult
    End Function

    ''' <summary>
    ''' Writes str into a control chosen by its runtime type name. A GroupBox is resolved to its
    ''' child "TTT" plus obname and the call does nothing if that child is missing; a Panel is
    ''' treated as a radio-button group created by input2012. Unknown control types are left
    ''' unchanged.
    ''' </summary>
    Public Sub setvalue(ByVal ob As Object, ByVal str As String, Optional ByVal obname As String = "")
        '给控件赋值
        Dim i, icount As Integer
        Dim bln As Boolean
        Dim ctxt As String
        Dim strdata As String
        Dim tymc As String

        If LCase(ob.GetType().Name) = "groupbox" Then
            Dim gb1 As GroupBox = ob
            ob = getcontrol(gb1, obname)
            If ob Is Nothing Then Exit Sub
        End If

        tymc = LCase(ob.GetType().Name)
        Select Case tymc
            Case "datetime"
                Dim dtp As DateTimePicker = ob
                ' An empty string shows today's date; any other text is converted to a date
                ' implicitly and throws if it is not a valid date.
                dtp.Value = IIf(Not IsDBNull(str) And str <> "", str, Now.Date)
            Case "datetimepicker"
                Dim dtp As DateTimePicker = ob
                dtp.Value = IIf(Not IsDBNull(str) And str <> "", str, Now.Date)
            Case "textbox"
                Dim tb1 As TextBox
                tb1 = ob
                tb1.Text = IIf(Not IsDBNull(str), str, "")
            Case "panel"
                Dim tbpa As Panel
                tbpa = ob

                ' Checks the first radio button whose caption equals str exactly; if none matches,
                ' the current checks are left as they are.
                For icount = 0 To tbpa.Controls.Count - 1
                    If LCase(tbpa.Controls(icount).GetType().Name) = "radiobutton" Then
                        Dim XtbR1 As RadioButton
                        XtbR1 = tbpa.Controls(icount)
                        If XtbR1.Text = str Then
                            XtbR1.Checked = True
                            Exit For
                        End If
                    End If
                Next
                tbpa = Nothing

            Case "combobox"
                Dim cbx1 As ComboBox
                cbx1 = ob
                bln = False

                ' Three passes: an exact item match, then a match on the text after the first ")",
                ' then plain text. With item "(01)Cash", str "Cash" matches in the second pass; an
                ' item with no ")" gets IndexOf -1, so Substring(0) compares the whole item.
                If Not IsDBNull(str) And str <> "" Then
                    For i = 0 To cbx1.Items.Count - 1
                        If cbx1.Items(i) = str Then
                            cbx1.SelectedIndex = i
                            cbx1.Text = cbx1.Items(i)
                            bln = True
                            Exit For
                        End If
                    Next
                    If Not bln Then
                        For i = 0 To cbx1.Items.Count - 1
                            ctxt = CStr(cbx1.Items(i))
                            If ctxt.Substring(ctxt.IndexOf(")") + 1) = str Then
                                cbx1.SelectedIndex = i
                                cbx1.Text = cbx1.Items(i)
                                bln = True
                                Exit For
                            End If
                        Next
                    End If

                    If Not bln Then
                        cbx1.SelectedText = str
                        cbx1.Text = str
                        cbx1.SelectedValue = str
                    End If

                Else
                    cbx1.SelectedIndex = -1
                    cbx1.Text = ""
                End If

            Case "richtextbox"
                Dim rchb As RichTextBox
                rchb = ob
                rchb.Text = str
            Case "checkbox"
                Dim chb As CheckBox
                chb = ob
                ' "True"/"False" are parsed directly; otherwise any nonzero leading number checks
                ' the box, so "1" checks it and "abc" (Val 0) clears it.
                If Boolean.TryParse(str, bln) Then
                    chb.Checked = CBool(str)
                Else
                    chb.Checked = IIf(IIf(Not IsDBNull(str), Val(str), 0) <> 0, True, False)
                End If

            Case "checkedlistbox"
                bln = False
                Dim cdk As CheckedListBox
                cdk = ob
                bln = False
                ' Unlike the combobox case, this compares the code inside the parentheses: item
                ' "(01)Cash" becomes "01", so str must be "01". Items without ")" are compared
                ' whole.
                For icount = 0 To cdk.Items.Count - 1
                    strdata = cdk.Items(icount).ToString()

                    If strdata.IndexOf(")") > 0 Then strdata = strdata.Substring(1, strdata.IndexOf(")") - 1)
                    If strdata = IIf(Not IsDBNull(str), str, "") Then
                        cdk.Text = cdk.Items(icount)
                        bln = True
                        Exit For
                    End If
                Next
                If Not bln Then
                    cdk.Text = str
                End If
                bln = False
                icount = 0
        End Select

    End Sub

    ''' <summary>
    ''' Saves the control's current value as i_initstring in _info, so a later initdat2012 restores
    ''' it. The field name is the control name minus its 3-character prefix, e.g. "TTTprice" gives
    ''' "price", and it must equal the row's raw tabfield under the default binary comparison.
    ''' </summary>
    Sub setdefault(ByVal ob As Object)
        Dim field As String
        Dim fvalue As String = ""
        Dim tymc As String

        field = ob.name

        field = field.Substring(3)

        Dim ob9 As ComboBox

        tymc = ob.GetType().Name.ToLower

        If tymc = "textbox" Then
            fvalue = ob.text
        ElseIf tymc = "combobox" Then
            ob9 = ob
            ' An unselected combo box gives Nothing, which equals "" here, so the typed text is
            ' used instead.
            fvalue = ob9.SelectedItem
            If fvalue = "" Then
                fvalue = ob9.Text
            End If
        End If

        Dim i As Integer
        For i = 0 To _info.Rows.Count - 1

            If _info.Rows(i).Item("tabfield") = field Then
                _info.Rows(i).Item("i_initstring") = fvalue
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays out and creates one control and one caption label per metadata row on control, storing
    ''' both in _panel and _info for the other methods. xoy "X" fills columns top to bottom; any
    ''' other value fills rows left to right. idb gains location_L and location_T columns, so
    ''' calling this twice with the same table throws on the duplicate column names.
    ''' </summary>
    Public Sub input2012(ByVal idb As DataTable, ByVal control As Panel, Optional ByVal cwidth As Integer = 120, Optional ByVal xoy As String = "X")

        Dim LOCATION_L As Integer
        Dim LOCATION_T As Integer
        Dim i As Integer

        _panel = control
        _info = idb
        idb.Columns.Add("location_L", Type.GetType("System.Int16"))    '排布控件x座标
        idb.Columns.Add("location_T", Type.GetType("System.Int16"))    '排布控件y座标

        LOCATION_L = padding_left
        LOCATION_T = padding_top


        Dim i2 As Short
        Dim name_i2 As Short

        Dim maxwidth As Integer

        Dim maxheight As Integer

        maxwidth = control.Width
        maxheight = control.Height

        If maxwidth > max_width Then maxwidth = max_width
        If maxheight > max_height Then maxheight = max_height

        ' Worked example with defaults (padding_top 20, padding_left 480, cwidth 120, height cap
        ' 360) and i_cheight 20: visible rows sit at Y 20, 44, … 332; after the 14th, Y is 356 and
        ' 356+20 exceeds 360, so the 15th row starts a new column at X 480+480+120=1080, Y 20.
        If xoy = "X" Then
            For i2 = 0 To idb.Rows.Count - 1
                ' Every row takes the current position before the cursor moves, so a hidden row
                ' shares the position of the next visible row.
                idb.Rows(i2).Item("location_L") = LOCATION_L
                idb.Rows(i2).Item("location_T") = LOCATION_T
                If Not IsDBNull(idb.Rows(i2).Item("i_addspace")) Then
                    If idb.Rows(i2).Item("i_addspace") = True Then
                        LOCATION_T = LOCATION_T + (idb.Rows(i2).Item("i_cheight") + 4)    '控件间增加4像素间隔
                    End If
                End If
                If Not IsDBNull(idb.Rows(i2).Item("i_visible")) Then
                    If idb.Rows(i2).Item("i_visible") = True Then

                        LOCATION_T = LOCATION_T + idb.Rows(i2).Item("i_cheight") + 4    '控件间增加4像素间隔

                        ' The wrap test looks ahead one slot using the current row's height, and
                        ' i_LF forces a new column.
                        If LOCATION_T + idb.Rows(i2).Item("i_cheight") > maxheight Or idb.Rows(i2).Item("i_LF") = True Then
                            LOCATION_T = padding_top
                            LOCATION_L = LOCATION_L + padding_left + cwidth
                        End If
                    End If
                End If

            Next

        Else
            ' Example with max_width 1000, padding_left 20, cwidth 120: rows go at X 20, 140, …
            ' 860, 980; after the 8th X is 1100-120=980 and 980+120 exceeds 1000, so the next row
            ' moves down by i_cheight to X 20.
            For i2 = 0 To idb.Rows.Count - 1 '优先排列行
                idb.Rows(i2).Item("location_L") = LOCATION_L
                idb.Rows(i2).Item("location_T") = LOCATION_T
                If Not IsDBNull(idb.Rows(i2).Item("i_addspace")) Then
                    If idb.Rows(i2).Item("i_addspace") = True Then
                        LOCATION_T = LOCATION_T + (idb.Rows(i2).Item("i_cheight") + 4)    '控件间增加4像素间隔
                    End If
                End If
                If Not IsDBNull(idb.Rows(i2).Item("i_visible")) Then
                    If idb.Rows(i2).Item("i_visible") = True Then
                        LOCATION_L = LOCATION_L + cwidth
                        If LOCATION_L + cwidth > maxwidth Or idb.Rows(i2).Item("i_LF") = True Then           '同行控件宽度超限制或需要换行时
                            ' A line break here adds only i_cheight, without the 4-pixel gap used
                            ' in "X" layout.
                            LOCATION_T = LOCATION_T + idb.Rows(i2).Item("i_cheight")
                            LOCATION_L = padding_left
                        End If
                    End If
                End If
            Next
        End If


        For name_i2 = 0 To idb.Rows.Count - 1

            Dim ob As Control
            Dim ob1 As TextBox
            Dim ob2 As RichTextBox
            Dim ob3 As ComboBox
            Dim ob4 As CheckBox
            Dim ob5 As ListBox
            Dim ob6 As CheckedListBox
            Dim ob7 As Label
            Dim ob8 As DateTimePicker
            Dim ob9 As Button
            ' Declared with an initializer, so it resets to Nothing on each pass and only
            ' radio-button rows add the extra text box.
            Dim ob1x As TextBox = Nothing
            ob1 = New TextBox
            ob2 = New RichTextBox
            ob4 = New CheckBox
            ob3 = New ComboBox
            ob5 = New ListBox
            ob6 = New CheckedListBox
            ob7 = New Label
            ob8 = New DateTimePicker
            ob9 = New Button

            Dim Location As Point
            Dim name As String
            Dim ws As ImeMode

            ' Lowercased and stripped of prefix and alias, so control names are lowercase;
            ' getcontrol compares case-insensitively, which lets callers pass any case.
            name = idb.Rows(name_i2).Item("tabfield").ToString.ToLower
            If name.IndexOf(" as ") > 0 Then
                name = name.Substring(name.IndexOf(" as ") + 4)
            End If
            If name.IndexOf(".") > 0 Then
                name = name.Substring(name.IndexOf(".") + 1)
            End If

            Dim tymc As String

            Location = New Point(idb.Rows(name_i2).Item("location_L"), idb.Rows(name_i2).Item("location_T"))

            tymc = idb.Rows(name_i2).Item("i_type").ToString.ToLower

            ' Other i_type values leave ws unassigned; a Dim without initializer inside a loop
            ' keeps the previous pass's value, so such rows take the previous row's IME mode
            ' (NoControl on the first pass).
            Select Case tymc
                Case "mvarchar", "string"
                    ws = System.Windows.Forms.ImeMode.On
                Case "varchar", "int", "decimal"
                    ws = System.Windows.Forms.ImeMode.Off
            End Select


            tymc = idb.Rows(name_i2).Item("i_controltype").ToString.ToLower

            Select Case tymc
                Case "textbox"

                    ob1.Multiline = False
                    ' i_align 1 gives left, 4 gives center, anything else right.
                    ob1.TextAlign = IIf(idb.Rows(name_i2).Item("i_align") = 1, HorizontalAlignment.Left, IIf(idb.Rows(name_i2).Item("i_align") = 4, HorizontalAlignment.Center, HorizontalAlignment.Right))
                    If idb.Rows(name_i2).Item("i_type") = "integer" Or idb.Rows(name_i2).Item("i_type") = "decimal" Then
                        ob1.ImeMode = ImeMode.Disable
                    Else
                        ob1.ImeMode = ImeMode.On
                        ob1.MaxLength = idb.Rows(name_i2).Item("i_long")
                    End If

                    ob1.ReadOnly = True
                    ' This replaces the ImeMode set just above, so the final mode always comes
                    ' from ws.
                    ob1.ImeMode = ws


                    ob = ob1

                ' The box shows its own caption, so its separate label is hidden and the initial
                ' check comes from i_visible.
                Case "checkbox"
                    ob7.Visible = False
                    ob4.Text = idb.Rows(name_i2).Item("i_headtext")

                    ob4.Checked = IIf(idb.Rows(name_i2).Item("i_visible") <> 0, True, False)
                    ob = ob4
                    ob.Enabled = False
                Case "datetime", "datetimepicker"
                    ob8.Value = Now
                    ' An empty i_dataformat keeps the picker's standard format.
                    If idb.Rows(name_i2).Item("i_dataformat") <> "" Then
                        ob8.Format = DateTimePickerFormat.Custom
                        ob8.CustomFormat = idb.Rows(name_i2).Item("i_dataformat")
                    End If
                    ob8.Enabled = False
                    ob = ob8

                Case "combobox"
                    ob3.DropDownStyle = ComboBoxStyle.DropDownList
                    ob = ob3
                    Dim ob10 As ComboBox
                    Dim XX() As String
                    Dim i33 As Integer

                    ' The list comes from i_parm, where "|" and "," both separate items; the
                    ' normalized text is written back into idb. Example: "A|B,C" gives items A, B
                    ' and C with A selected.
                    ob10 = New ComboBox
                    idb.Rows(name_i2).Item("i_parm") = idb.Rows(name_i2).Item("i_parm").ToString().Replace("|", ",")
                    XX = Split(idb.Rows(name_i2).Item("i_parm"), ",")
                    For i33 = 0 To XX.Length - 1
                        ob10.Items.Add(XX(i33))
                    Next

                    If ob10.Items.Count > 0 Then ob10.SelectedIndex = 0
                    ob10.ImeMode = ws

                    ob = ob10
                    ob.Enabled = False


                Case "richtextbox"
                    ob2.ReadOnly = True
                    ob2.ImeMode = ws

                    ob = ob2
                Case "listbox"
                    ob5.SelectionMode = SelectionMode.MultiSimple

                    ob5.ImeMode = ws
                    ob = ob5
                    ob.Enabled = False

                Case "button"
                    ob9.Text = idb.Rows(name_i2).Item("i_headtext")
                    ob = ob9
                    ob.Enabled = False

                ' Builds a Panel holding one 60-pixel radio button per i_parm item, placed side by
                ' side, plus a zero-width text box named "TT" plus the field. The two handlers
                ' keep them in step: checking a radio button writes its caption to the text box,
                ' and changing the text checks the matching button.
                Case "radiobutton"


                    Dim frd1 As Integer
                    Dim frd2 As Integer

                    ob = New Panel

                    ob.Width = idb.Rows(name_i2).Item("i_width")
                    ob.Height = 18
                    frd1 = 0
                    frd2 = 0
                    Dim array_value() As String

                    idb.Rows(name_i2).Item("i_parm") = idb.Rows(name_i2).Item("i_parm").Replace("|", ",")
                    array_value = Split(idb.Rows(name_i2).Item("i_parm"), ",")

                    Dim ob2x As RadioButton

                    For i = 0 To (array_value.Length - 1)

                        ob2x = New RadioButton

                        ob2x.Text = array_value(i).ToString
                        ob2x.Left = frd1
                        ob2x.Top = frd2

                        ob2x.Height = 16
                        ob2x.Width = 60
                        frd1 = frd1 + 60
                        ob.Controls.Add(ob2x)

                        AddHandler ob2x.CheckedChanged, AddressOf Radio_CheckedChanged


                        ob2x = Nothing
                        ob.Height = ob.Height + 18
                    Next

                    ob1x = New TextBox
                    ob1x.Name = "TT" & Trim(name)


                    ob1x.Width = 0

                    ob1x.Visible = True


                    ob1x.Location = Location


                    AddHandler ob1x.TextChanged, AddressOf TT_TextChanged

                ' Every row needs one of the listed i_controltype values; otherwise ob is Nothing
                ' here and the assignments below throw.
                Case "checkedlistbox"
                    ob = ob6
                    ob.Enabled = False
                Case Else
            End Select

            ' The "TTT" prefix is what getcontrol searches for by default; width and height here
            ' override the sizes set in the cases above, including the radio panel's grown height.
            ob.Name = "TTT" & Trim(name)
            ob.Width = IIf(IsDBNull(idb.Rows(name_i2).Item("i_width")), 0, idb.Rows(name_i2).Item("i_width"))
            ob.Height = Int(idb.Rows(name_i2).Item("i_cheight").ToString)
            ' Using the current child count makes the tab order follow the metadata row order.
            ob.TabIndex = control.Controls.Count
            ' Stores the data type, but enabledgroupbox2012 later overwrites Tag with the
            ' control's text.
            ob.Tag = Trim(idb.Rows(name_i2).Item("i_type"))

            ' DataTable column lookup is case-insensitive, so "I_visible" reads the i_visible
            ' column.
            ob.Visible = IIf(idb.Rows(name_i2).Item("I_visible") <> 0, True, False)
            ob.Location = Location

            control.Controls.Add(ob)

            If Not IsNothing(ob1x) Then

                control.Controls.Add(ob1x)


            End If

            ob7.Text = Trim(idb.Rows(name_i2).Item("i_headtext"))
            ob7.Name = "LLL" & Trim(name)
            ob7.Width = IIf(IsDBNull(idb.Rows(name_i2).Item("i_width")), 0, idb.Rows(name_i2).Item("i_width"))
            ob7.Height = 16
            ob7.Font = New System.Drawing.Font("微软雅黑", 9.0!)

            ' The caption sits 70 pixels left of and 2 pixels below its control, so padding_left
            ' must leave room for it.
            Location.X = Location.X - 70
            Location.Y = Location.Y + 2
            ob7.Location = Location
            ' Check boxes and buttons carry their own text, so their labels stay hidden; these
            ' comparisons use the raw i_controltype and are case-sensitive.
            If idb.Rows(name_i2).Item("i_controltype") = "checkbox" Then
                ob7.Visible = False
            ElseIf idb.Rows(name_i2).Item("i_controltype") = "button" Then
                ob7.Visible = False
            Else
                ob7.Visible = IIf(idb.Rows(name_i2).Item("i_visible") <> 0, True, False)
            End If

            control.Controls.Add(ob7)

            ob2 = Nothing
            ob4 = Nothing
            ob3 = Nothing
            ob5 = Nothing
            ob6 = Nothing
            ob7 = Nothing
            ob = Nothing
            ob8 = Nothing
            ob9 = Nothing

        Next

    End Sub

    ''' <summary>
    ''' Returns the first direct child of ob whose name, ignoring case, is the prefix plus obname,
    ''' or Nothing. typ "T" looks for the control and any other value for the label; ws 3 uses
    ''' "TTT"/"LLL", any other value "TT"/"LL". Example: getcontrol(panel, "price") finds
    ''' "TTTprice"; ws 2 finds a radio group's hidden "TTprice" box. Nested containers are not
    ''' searched.
    ''' </summary>
    Public Function getcontrol(ByVal ob As Object, ByVal obname As String, Optional ByVal typ As String = "T", Optional ByVal ws As Integer = 3) As Object

        Dim gbl1 As GroupBox
        Dim pl As Panel
        Dim ob1 As Object
        Dim i As Integer
        Dim bkname As String
        Dim colname As String

        getcontrol = Nothing
        If LCase(ob.GetType().Name) = "groupbox" Then
            gbl1 = ob
        ElseIf LCase(ob.GetType().Name) = "panel" Then
            pl = ob
        End If

        i = 0
        If ws = 3 Then
            bkname = "TTT"
            colname = "LLL"
        Else
            bkname = "TT"
            colname = "LL"
        End If

        For i = 0 To ob.Controls.Count - 1

            ob1 = ob.Controls(i)

            If UCase(typ) = "T" Then

                If UCase(ob1.name) = UCase(bkname & obname) Then
                    getcontrol = ob1
                    Exit For
                End If


            Else

                If UCase(ob1.name) = UCase(colname & obname) Then
                    getcontrol = ob1
                    Exit For
                End If


            End If
        Next

    End Function

    ''' <summary>
    ''' Returns the lowest bottom edge of all controls on the panel, or 0 when it is empty; a
    ''' control at Y 332 with height 20 gives 352.
    ''' </summary>
    Public Function getmaxxy() As Integer
        Dim i As Integer

        getmaxxy = 0
        With Me.panel
            For i = 0 To .Controls.Count - 1
                If .Controls(i).Location.Y + .Controls(i).Height > getmaxxy Then getmaxxy = .Controls(i).Location.Y + .Controls(i).Height
            Next
        End With

    End Function

    ''' <summary>
    ''' The text box name "TTprice" minus 2 characters gives "price", which finds the radio panel
    ''' "TTTprice"; every child of that panel is expected to be a RadioButton.
    ''' </summary>
    Sub TT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtm As TextBox
        Dim pll As Panel
        Dim c As RadioButton
        dtm = sender
        pll = getcontrol(panel, dtm.Name.Remove(0, 2))

        For Each c In pll.Controls
            If c.Text = dtm.Text Then c.Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Only a newly checked button acts. The parent panel name minus 3 characters gives the field,
    ''' and ws 2 finds the "TT" text box. Writing its text triggers TT_TextChanged, which re-checks
    ''' the same button; since nothing changes, no further event follows.
    ''' </summary>
    Sub Radio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Rad As RadioButton
        Rad = sender

        Dim tb1 As TextBox

        If Rad.Checked Then
            tb1 = getcontrol(panel, Rad.Parent.Name.Remove(0, 3), "T", 2)
            tb1.Text = Rad.Text
        End If

    End Sub
    ''' <summary>
    ''' Uses the datagrid property, so an unassigned grid is created and refreshed rather than
    ''' failing.
    ''' </summary>
    Public Sub tt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        datagrid.Refresh()
    End Sub

    ''' <summary>
    ''' Applies the enable rules, then resets each control from i_initstring in _info. Text fields
    ''' take the string or ""; decimal and integer fields take Val of it or 0, so "12.50abc" shows
    ''' 12.5. "flag" and other data types are left as they are. enabledgroupbox2012 runs first, so
    ''' the Tag it records holds the text from before the reset.
    ''' </summary>
    Public Sub initdat2012(ByVal Optional enabled As Boolean = True, Optional ByVal follow As Boolean = False)

        enabledgroupbox2012(panel, enabled)

        Dim i2 As Integer
        Dim field As String
        Dim mc As Object
        Dim ob4 As CheckBox
        Dim ob8 As DateTimePicker

        For i2 = 0 To _info.Rows.Count - 1

            field = _info.Rows(i2)("tabfield").ToString.ToLower

            If field.IndexOf(" as ") > 0 Then field = field.Substring(field.IndexOf(" as ") + 4)
            If field.IndexOf(".") > 0 Then field = field.Substring(field.IndexOf(".") + 1)


            ' Each metadata row needs a control on the panel; a missing one is Nothing and makes
            ' the assignments below throw.
            mc = getcontrol(panel, field)


            Select Case LCase(_info.Rows(i2)("i_controltype"))
                Case "textbox", "richtextbox"
                    Select Case LCase(_info.Rows(i2)("i_type"))
                        Case "varchar", "nvarchar", "string"
                            If _info.Rows(i2).Item("i_initstring") <> "" Then
                                mc.Text = _info.Rows(i2).Item("i_initstring")
                            Else
                                mc.Text = ""
                            End If
                        Case "decimal"
                            If _info.Rows(i2).Item("i_initstring") <> "" Then
                                mc.Text = Val(_info.Rows(i2).Item("i_initstring"))
                            Else
                                mc.text = 0
                            End If
                        Case "integer", "int"
                            If _info.Rows(i2).Item("i_initstring") <> "" Then
                                mc.Text = Val(_info.Rows(i2).Item("i_initstring"))
                            Else
                                mc.Text = 0
                            End If
                        Case "flag"
                    End Select
                Case "checkbox"
                    ob4 = mc
                    ' Val treats non-numeric text as 0, so only a nonzero leading number checks
                    ' the box.
                    If Val(_info.Rows(i2).Item("i_initstring")) <> 0 Then
                        ob4.Checked = True
                    Else
                        ob4.Checked = False
                    End If
                Case "datetimepicker"
                    ob8 = mc

                    ' An empty initial string keeps the picker's current value; other text is
                    ' converted implicitly to a date.
                    If _info.Rows(i2).Item("i_initstring") <> "" Then
                        ob8.Value = _info.Rows(i2).Item("i_initstring")
                    End If

            End Select

        Next


    End Sub
    ''' <summary>
    ''' True only when availability finds no failing row; because availability returns a row index,
    ''' a failure on row 0 returns 0 and still counts as a failure.
    ''' </summary>
    Public Function availabilitys(ByVal GroupBox1 As Object) As Boolean

        availabilitys = True

        _StrError = ""

        If availability(GroupBox1) <> -1 Then
            availabilitys = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Returns the index of the first saved (i_save) row that fails a check, or -1 when all pass.
    ''' Required text boxes must be non-empty and required combo boxes must have a selection; text
    ''' boxes with a numeric type must hold a number. On failure it focuses the control if it is
    ''' enabled and visible, otherwise it shows a message, and it stores the reason in _StrError.
    ''' </summary>
    Public Function availability(ByVal GroupBox As Object) As Integer

        '可用性判断根据需要判断内容（例如判断新增，只判断保存类型，判断数据那么判断save属性为ture数据）
        '本函数是根据新增的属性判断
        '控件 必输项 可输长度 是否数字

        Dim field As String
        Dim i As Integer
        Dim returnvalue As Integer
        Dim ob As Object

        returnvalue = -1

        For i = 0 To _info.Rows.Count - 1

            field = CType(_info.Rows(i).Item("tabfield"), String)
            If field.IndexOf(" as ") > 0 Then
                field = field.Substring(field.IndexOf(" as ") + 4)
            End If
            If field.IndexOf(".") > 0 Then
                field = field.Substring(field.IndexOf(".") + 1)
            End If

            ob = getcontrol(GroupBox, field)

            If _info.Rows(i).Item("i_save") = True Then

                If _info.Rows(i).Item("i_must") = True Then
                    Select Case LCase(_info.Rows(i).Item("i_controltype"))
                        Case "textbox"
                            If ob.text = "" Then
                                ' Single-line If: the message box appears only when the control
                                ' cannot take focus.
                                If ob.Enabled = True And ob.Visible = True Then ob.Select() Else MsgBox("请检查" & field & "，此项为必输项！", MsgBoxStyle.Critical, "系统信息")
                                availability = i
                                _StrError = "[" & field & "/" & _info.Rows(i)("i_headtext") & "]" & "为必输项！"
                                Exit Function
                            End If
                        Case "combobox"
                            If ob.SelectedItem Is Nothing Then
                                If ob.Enabled = True And ob.Visible = True Then ob.Select() Else MsgBox("请检查" & field & "，此项为必输项！", MsgBoxStyle.Critical, "系统信息")
                                availability = i
                                _StrError = "[" & field & "/" & _info.Rows(i)("i_headtext") & "]" & "为必输项！"
                                Exit Function
                            End If
                    End Select

                End If
                Select Case LCase(_info.Rows(i).Item("i_controltype"))
                    Case "textbox"
                        ' InStr tests for a substring of "integer,decimal", so "int" also counts
                        ' as numeric, as would "dec".
                        If InStr("integer,decimal", _info.Rows(i).Item("i_type")) > 0 Then
                            If IsNumeric(getvalue(ob)) = False Then
                                ' An empty numeric box is set to 0 and passes; a required one has
                                ' already failed the check above.
                                If ob.text = "" Then
                                    ob.text = 0
                                Else
                                    If ob.Enabled = True And ob.Visible = True Then ob.Select() Else MsgBox("请检查" & field & "，此项为数值类型！", MsgBoxStyle.Critical, "系统信息")
                                    availability = i
                                    _StrError = "[" & field & "]为数值类型！"
                                    Exit Function
                                End If
                            End If
                        End If
                End Select
            End If

        Next
        availability = returnvalue

    End Function

    ''' <summary>
    ''' Reads a control's value as text for the SQL builders. Combo and list boxes return the code
    ''' inside parentheses for items like "(01)Cash", giving "01"; check boxes give "1" or "0"; a
    ''' radio panel gives the checked caption. Date pickers return a ready SQL literal with its
    ''' delimiters. Anything unmatched, or no selection, ends as "".
    ''' </summary>
    Public Function getvalue(ByVal ob As Object) As String
        '取得每个控件值
        Dim Pkpt As Panel
        Dim i As Integer
        Dim radiob As RadioButton
        Dim chb As CheckBox
        Dim ck As String

        Dim dtp As DateTimePicker

        ck = LCase(ob.GetType().Name)

        Select Case ck
            Case "textbox"
                getvalue = ob.Text
            Case "richtextbox"
                getvalue = ob.Text
            Case "combobox"
                Dim cbx1 As ComboBox
                cbx1 = ob

                If InStr(cbx1.SelectedItem, ")") <> 0 Then
                    getvalue = cbx1.SelectedItem.ToString().Substring(1, cbx1.SelectedItem.ToString().IndexOf(")") - 1)
                Else
                    getvalue = cbx1.SelectedItem
                End If

            Case "listbox"
                Dim clb As ListBox
                clb = ob
                If InStr(clb.SelectedItem, ")") <> 0 Then
                    getvalue = clb.SelectedItem.ToString().Substring(1, clb.SelectedItem.ToString().IndexOf(")") - 1)
                Else
                    getvalue = clb.SelectedItem
                End If
            Case "panel"
                Pkpt = ob

                For i = 0 To Pkpt.Controls.Count - 1
                    If LCase(Pkpt.Controls(i).GetType().Name) = "radiobutton" Then
                        radiob = Pkpt.Controls(i)
                        If radiob.Checked Then
                            getvalue = radiob.Text
                            Exit For
                        End If
                    End If
                Next
            Case "checkbox"
                chb = ob
                If chb.CheckState = CheckState.Checked Then
                    getvalue = "1"
                Else
                    getvalue = "0"
                End If
            Case "datetimepicker"
                dtp = ob
                ' With "mdb" the literal uses # delimiters; otherwise the final result is quoted
                ' with ' and uses the yyyy-MM-dd HH:mm:ss pattern.
                ck = datatype.ToLower
                If ck = "mdb" Then
                    getvalue = "#" & Format(dtp.Value, "yyyy-MM-dd HH:mm:ss") & "#"
                Else

                    getvalue = "'" & Format(dtp.Value, IIf(dtp.CustomFormat <> "", dtp.CustomFormat, "yyyy-MM-dd HH:mm:ss.000")) & "'"
                    getvalue = "'" & Format(dtp.Value, "yyyy-MM-dd HH:mm:ss") & "'"

                End If
            ' Matches a boxed Date value, whose type name is DateTime. Late-bound .value then
            ' throws, and the Catch formats the value itself.
            Case "datetime"
                Try
                    getvalue = "'" & Format(ob.value, "yyyy-MM-dd HH:mm:ss") & "'"
                Catch ex As Exception
                    getvalue = "'" & Format(ob, "yyyy-MM-dd HH:mm:ss") & "'"

                End Try
            Case "date"
                Try

                    getvalue = "'" & Format(ob.value, "yyyy-MM-dd 00:00:00.000") & "'"
                Catch ex As Exception
                    getvalue = "'" & Format(ob, "yyyy-MM-dd 00:00:00.000") & "'"

                End Try

        End Select

        If getvalue = Nothing Then getvalue = ""

    End Function

    ''' <summary>
    ''' Builds the assignment list of an UPDATE from the controls of rows whose i_save is not False,
    ''' e.g. "name='O''Neil',price=12.5". Strings are cut to i_long and have quotes doubled; numbers
    ''' go through Val, so "12.5abc" gives 12.5; dates use getvalue's literal as is. Other data
    ''' types add nothing.
    ''' </summary>
    Public Function sqlupdatstr2012(ByVal groupbox1 As Object, Optional ByVal subc As String = "ALL") As String

        Dim field As String
        Dim returnvalue As String = ""
        Dim lsdj As String = ""
        Dim xm As String
        xm = ""

        Dim i As Integer
        i = 0

        For i = 0 To _info.Rows.Count - 1

            field = _info.Rows(i)("tabfield")

            If field.IndexOf(" as ") > 0 Then
                field = field.Substring(field.IndexOf(" as ") + 4)
            End If
            If field.IndexOf(".") > 0 Then
                field = field.Substring(field.IndexOf(".") + 1)
            End If

            If _info.Rows(i).Item("i_save") <> False Then

                returnvalue = returnvalue & Trim(field) & ","
                lsdj = getvalue(getcontrol(groupbox1, field))

                Select Case LCase(Trim(_info.Rows(i).Item("i_type")))
                    Case "varchar", "nvarchar", "string"
                        lsdj = EscapeQuotes(TruncateToLength(lsdj, _info.Rows(i).Item("i_long")), m_lasterr)
                        xm = xm & Trim(field) & "='" & lsdj & "',"
                    Case "integer", "boolean", "int"
                        xm = xm & Trim(field) & "=" & Val(lsdj) & ","
                    Case "decimal"
                        xm = xm & Trim(field) & "=" & Val(lsdj) & ","
                    Case "datetime", "date"
                        xm = xm & Trim(field) & "=" & lsdj & ","
                End Select
            End If

        Next

        ' Removes the trailing comma. When no row adds an assignment, xm is empty and Mid gets a
        ' length of -1, which throws.
        Return Mid(xm, 1, Len(xm) - 1)
    End Function

    Public Function sqlinsertstring(ByVal groupbox1 As Object, ByVal id As Integer, Optional ByVal subc As String = "ALL") As String
        sqlinsertstring = sqlinsertstr2012(groupbox1, id, subc)

    End Function
    ''' <summary>
    ''' Appends a fixed suffix string to source, hashes its UTF-8 bytes with MD5 and returns the
    ''' 16-byte hash as 24 Base64 characters; the intermediate values are also left in the public
    ''' fields.
    ''' </summary>
    Public Function getmd5(ByVal source As String) As String
        '获取字符串的md5
        Md5Provider = New System.Security.Cryptography.MD5CryptoServiceProvider
        bytValue = System.Text.Encoding.UTF8.GetBytes(source + "SALT_PLACEHOLDER")
        bytHash = Md5Provider.ComputeHash(bytValue)
        ' Releases the provider's resources; a new provider is created on each call.
        Md5Provider.Clear()
        result = Convert.ToBase64String(bytHash)
        Return result
    End Function
    ''' <summary>
    ''' With id 0 returns the VALUES list, otherwise the column list, each built from saved rows in
    ''' _info order. The two lists line up only when every saved row adds exactly one value: a radio
    ''' group with nothing checked, or an i_type outside the listed cases, adds a column without a
    ''' value.
    ''' </summary>
    Public Function sqlinsertstr2012(ByVal groupbox1 As Object, ByVal id As Integer, Optional ByVal subc As String = "ALL") As String

        Dim cql As String
        Dim shzd As String
        cql = ""
        shzd = ""

        Dim icount3 As Integer

        icount3 = 0

        Dim field As String
        Dim lsdj As String

        For icount3 = 0 To _info.Rows.Count - 1

            field = _info.Rows(icount3)("tabfield")

            If field.IndexOf(" as ") > 0 Then
                field = field.Substring(field.IndexOf(" as ") + 4)
            End If
            If field.IndexOf(".") > 0 Then
                field = field.Substring(field.IndexOf(".") + 1)
            End If


            If _info.Rows(icount3).Item("i_save") = True Then

                cql = cql & Trim(field) & ","
                lsdj = getvalue(getcontrol(groupbox1, field))

                Select Case LCase(Trim(_info.Rows(icount3).Item("i_type")))
                    Case "nvarchar", "varchar", "flag", "string"
                        ' getvalue quotes date-picker text, so the outer quotes are removed before
                        ' cutting to i_long; a "yyyy-MM-dd HH:mm:ss" value with i_long 10 keeps
                        ' only its yyyy-MM-dd part and is re-quoted.
                        If _info.Rows(icount3).Item("i_controltype") = "datetime" Then
                            shzd = shzd & "'" & IIf(lsdj = "", "", TruncateToLength(lsdj.Substring(1, lsdj.Length - 2), _info.Rows(icount3).Item("i_long"))) & "',"
                        ElseIf _info.Rows(icount3).Item("i_controltype") = "radiobutton" Then

                            ' Reads the checked caption directly from the radio panel; each child
                            ' is expected to be a RadioButton.
                            Dim tdd1 As Panel

                            tdd1 = getcontrol(groupbox1, field)

                            Dim i2 As Short
                            Dim TB1 As RadioButton

                            For i2 = 0 To tdd1.Controls.Count - 1

                                TB1 = tdd1.Controls(i2)
                                If TB1.Checked Then
                                    shzd = shzd & "'" & TB1.Text & "',"
                                End If
                            Next

                        Else


                            lsdj = EscapeQuotes(TruncateToLength(lsdj, _info.Rows(icount3).Item("i_long")), m_lasterr)
                            shzd = shzd & "'" & lsdj & "',"
                        End If

                    Case "int", "integer", "decimal", "boolean"
                        shzd = shzd & Val(lsdj) & ","
                    Case "datetime", "date"
                        shzd = shzd & lsdj & ","
                    Case "listBox"
                End Select


            End If

        Next

        ' Trailing comma removed; an empty list gives Mid a length of -1, which throws.
        If id = 0 Then
            Return Mid(shzd, 1, Len(shzd) - 1)
        Else
            Return Mid(cql, 1, Len(cql) - 1)
        End If

    End Function
    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a SQL string literal. After each
    ''' insert the search restarts two characters later, past both quotes, and the length grows by
    ''' one. Example: "a'b" becomes "a''b"; then the search from index 3 over 1 character finds
    ''' nothing. An empty string returns at once.
    ''' </summary>
    Function EscapeQuotes(ByVal sqlstr As String, ByRef m_lasterr As String) As String
        Dim iA As Integer
        Dim iB As Integer
        Dim iD As Integer
        Dim intStartPos As Integer
        Dim intCurPos As Integer
        Dim strRtn As String

        intStartPos = 0
        iD = 0
        intCurPos = 0
        iB = sqlstr.Length
        ' The count passed to IndexOf shrinks to the characters left, so a quote in the last
        ' position ends the loop with a count of 0.
        Do While (intStartPos <= iB) And intCurPos > -1
            iA = iB - intStartPos
            intCurPos = sqlstr.IndexOf("'", intStartPos, iA)
            If intCurPos = -1 Then
                strRtn = sqlstr
                Exit Do
            Else
                sqlstr = sqlstr.Insert(intCurPos, "'")
                iD = iD + 1
                intStartPos = intCurPos + 2
                iB = iB + 1
            End If
        Loop
        strRtn = sqlstr
        EscapeQuotes = strRtn
    End Function

    ''' <summary>
    ''' Cuts yzs so that its counted length is at most cd, where a character for which Asc returns a
    ''' negative value (a double-byte character in the system code page) counts 2 and any other
    ''' counts 1. Example with cd 5: "ab" then two such characters gives 1, 2, 4, then 6 &gt; 5, so
    ''' "ab" and the first one are kept. cd of 0 or less returns "".
    ''' </summary>
    Public Function TruncateToLength(ByVal yzs As String, ByVal cd As Integer) As String
        Dim zsg As String
        Dim zf As Integer
        Dim ls1 As Integer
        If yzs = "" Then
            TruncateToLength = ""
            Exit Function
        End If
        Dim cds As Integer '存储长度

        zsg = ""

        ls1 = 0
        zf = 1
        cds = cd
        While True
            ' A double-byte character that would go past cd is dropped whole rather than split.
            If Asc(Mid(yzs, zf, 1)) < 0 Then
                ls1 = ls1 + 2
                If ls1 < cds Then
                    zsg = zsg & Mid(yzs, zf, 1)
                ElseIf ls1 = cds Then
                    zsg = zsg & Mid(yzs, zf, 1)
                    Exit While
                Else
                    Exit While
                End If
            Else
                ls1 = ls1 + 1
                If ls1 < cds Then
                    zsg = zsg & Mid(yzs, zf, 1)
                ElseIf ls1 = cds Then
                    zsg = zsg & Mid(yzs, zf, 1)
                    Exit While
                Else
                    Exit While
                End If
            End If

            ' Stops after the last character when the whole string fits.
            If zf < Len(yzs) Then zf = zf + 1 Else Exit While

        End While
        TruncateToLength = zsg
    End Function

    ''' <summary>
    ''' Validates the controls, then builds "insert into table(cols) values(vals)". addfields
    ''' "c1,c2|v1,v2" appends ",c1,c2" to the columns and ",v1,v2" to the values; any text without
    ''' exactly one "|" is ignored. On failed validation it returns "-1000" instead of SQL.
    ''' </summary>
    Public Function insertrecord2012(ByVal groupbox1 As Object, ByVal tablename As String, Optional ByVal subc As String = "ALL", Optional ByVal addfields As String = "") As String
        Dim slj As String

        If availabilitys(groupbox1) = False Then
            slj = -1000
            ' Replaces the specific message that availability stored with this general one.
            _StrError = "检查输入项！"
        Else
            Dim newsj As String
            Dim newsj2 As String
            newsj = ""
            newsj2 = ""

            If addfields <> "" Then
                Dim zjd() As String
                zjd = addfields.Split("|")

                If zjd.Length = 2 Then
                    newsj = "," & zjd(0)
                    newsj2 = "," & zjd(1)
                End If
            End If

            Dim newstr1 As String
            Dim newstr2 As String
            ' The controls are read twice, once for column names (id 1) and once for values (id
            ' 0).
            newstr1 = sqlinsertstring(groupbox1, 1, subc)
            newstr2 = sqlinsertstring(groupbox1, 0, subc)
            slj = "insert into " & tablename & "(" & newstr1 & newsj & ") values(" & newstr2 & newsj2 & ")"

        End If

        Return slj

    End Function

    ''' <summary>
    ''' Applies edit or lock state to the control of each _info row. With type True, rows whose
    ''' i_enable is True become editable and text boxes get MaxLength i_long; otherwise text boxes
    ''' become read-only but stay enabled, while other controls are disabled. Each row needs a
    ''' matching control, or the calls on Nothing throw.
    ''' </summary>
    Public Function enabledgroupbox2012(ByVal groupbox1 As Object, Optional ByVal type As Boolean = True) As Object
        Dim i As Integer
        Dim obX As Object
        Dim field As String
        For i = 0 To _info.Rows.Count - 1

            field = _info.Rows(i)("tabfield")

            If field.IndexOf(" as ") > 0 Then field = field.Substring(field.IndexOf(" as ") + 4)
            If field.IndexOf(".") > 0 Then field = field.Substring(field.IndexOf(".") + 1)

            obX = getcontrol(groupbox1, field)

            If type Then

                If _info.Rows(i)("i_enable") = True Then

                    obX.Enabled = True
                    If obX.GetType().Name.ToLower = "textbox" Or obX.GetType().Name.ToLower = "richtextbox" Then
                        obX.readonly = False
                        obX.enabled = True
                    End If

                    If LCase(obX.GetType().Name) = "textbox" Then
                        obX.MaxLength = _info.Rows(i).Item("i_long")
                    End If
                Else
                    If obX.GetType().Name.ToLower = "textbox" Or obX.GetType().Name.ToLower = "richtextbox" Then
                        obX.readonly = True
                    Else
                        obX.Enabled = False

                    End If
                End If
            Else
                If obX.GetType().Name.ToLower = "textbox" Or obX.GetType().Name.ToLower = "richtextbox" Then
                    obX.readonly = True
                Else
                    obX.Enabled = False

                End If

            End If

            ' Records the control's current text in Tag as a snapshot taken when the state is
            ' applied.
            obX.Tag = obX.Text

            obX = Nothing


        Next
    End Function

    ''' <summary>
    ''' Reads a per-module setting from info_user, matched on lowercased fmodule and nr, and returns
    ''' nv (type 1), bv as a Boolean (type 2) or sv (type 3). When the match count is not exactly
    ''' one, including duplicates, it returns the default a1, a2 or a3 and inserts a new row holding
    ''' that default. Errors are stored in _StrError and give Nothing.
    ''' </summary>
    Public Function user_parameter2012(ByVal fmodule As String, ByVal xm As String, ByVal type As Integer, _
  Optional ByVal a1 As Decimal = 0, Optional ByVal a2 As Boolean = False, Optional ByVal a3 As String = "") As Object
        'type 1:number 2:boolod 3:string
        Dim db7 As DataTable
        Dim sql As String

        Try
            sql = "select * from info_user where lower(fmodule)='" & Replace(fmodule, "'", "''") & "' and lower(nr)='" & Replace(xm, "'", "''") & "'"
            ' Lowercasing the whole statement also lowercases the literals, which matches the
            ' lower() applied to both columns.
            sql = sql.ToLower
            db7 = Database.Loadtable(sql, CommandType.Text)

            If db7.Rows.Count = 1 Then
                Select Case type
                    Case 1
                        user_parameter2012 = db7.Rows(0)("nv")
                    Case 2
                        user_parameter2012 = IIf(db7.Rows(0)("bv") <> 0, True, False)
                    Case 3
                        user_parameter2012 = db7.Rows(0)("sv")
                    Case Else
                        user_parameter2012 = Nothing
                End Select
            Else
                Select Case type
                    Case 1
                        user_parameter2012 = a1
                        sql = "insert into info_user (fmodule,nr,ubh,nv,bv,sv,note) values('" & Replace(fmodule, "'", "''") & "','" & Replace(xm, "'", "''") & "','0000'," & a1 & ",0,'','')"
                    Case 2
                        user_parameter2012 = a2

                        ' True is stored as -1 and False as 0; reading back treats any nonzero
                        ' value as True.
                        sql = "insert into info_user (fmodule,nr,ubh,nv,bv,sv,note) values('" & Replace(fmodule, "'", "''") & "','" & Replace(xm, "'", "''") & "','0000',0," & IIf(a2, -1, 0) & " ,'','')"
                    Case 3
                        user_parameter2012 = a3
                        sql = "insert into info_user (fmodule,nr,ubh,nv,bv,sv,note) values('" & Replace(fmodule, "'", "''") & "','" & Replace(xm, "'", "''") & "','0000',0,0,'" & Replace(a3, "'", "''") & "','')"
                    Case Else
                        sql = ""
                        user_parameter2012 = Nothing
                End Select
                ' A string default keeps its case; the other inserts are lowercased, and lookups
                ' still match because they use lower().
                If type <> 3 Then sql = sql.ToLower
                Database.ExecuteNonQuery(sql, CommandType.Text)
            End If
        Catch ex As Exception
            _StrError = ex.Message
            user_parameter2012 = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Refills a combo or list box from dv: a String makes field a "|"-separated list of items; a
    ''' DataView or DataTable supplies the column named field from each visible row. addtext " "
    ''' adds an empty first item and any other addtext adds itself. selectfirst selects item 0 when
    ''' there is one.
    ''' </summary>
    Public Sub combolist2012(ByVal dv As Object, ByVal field As String, ByVal combobox1 As Object, Optional ByVal addtext As String = "", Optional ByVal selectfirst As Boolean = False, Optional ByVal distinct As Boolean = False)

        Dim sjk1 As DataTable
        Dim dbdv As DataView
        Dim exmsg As String
        Dim XX() As String

        If combobox1 Is Nothing Then
            MsgBox("控件未发现！-combolist")
            Exit Sub
        End If

        ' Accepts any type name contained in "combobox listbox", such as ComboBox and ListBox.
        If InStr("combobox listbox", LCase(combobox1.GetType().Name)) <= 0 Then
            MsgBox("控件类型错误！-combolist")
            Exit Sub
        End If


        If dv Is Nothing Then
            MsgBox("数据未发现！-combolist")
            Exit Sub
        End If

        combobox1.Items.Clear()

        If LCase(combobox1.GetType().Name) = "combobox" Then
            Dim cb9 As ComboBox
            cb9 = combobox1
            cb9.Text = ""
            cb9.SelectedText = ""
            cb9.SelectedValue = ""
        End If

        exmsg = ""

        If addtext <> "" Then
            If addtext = " " Then
                combobox1.Items.Add("")
            Else
                combobox1.Items.Add(addtext)

            End If
        End If

        Dim dvm1 As String
        dvm1 = LCase(dv.GetType().Name)

        If dvm1 = "string" Then

            XX = Split(field, "|")

            Dim i As Integer

            For i = 0 To XX.Length - 1

                combobox1.Items.Add(XX(i))

            Next

        ElseIf dvm1 = "dataview" Then

            dbdv = dv
            Dim kx As Integer
            Dim dbdv1 As Integer

            For kx = 0 To dbdv.Count - 1

                ' FindString from -1 searches all items for one starting with the value, ignoring
                ' case, so with distinct on, "Ab" is skipped when "Abc" is already present. The
                ' loop always ends after its first call.
                If distinct Then
                    dbdv1 = -1

                    Do
                        dbdv1 = combobox1.findstring(dbdv(kx).row.item(field), dbdv1)
                        If dbdv1 <> -1 Then
                            Exit Do
                        End If
                    Loop While dbdv1 <> -1

                    If dbdv1 = -1 Then
                        combobox1.items.add(dbdv(kx).row.item(field))
                    End If

                Else
                    combobox1.items.add(dbdv(kx).row.item(field))
                End If


            Next

            dbdv = Nothing

        ElseIf dvm1 = "datatable" Then

            sjk1 = dv
            Dim dbd As DataView

            dbd = sjk1.DefaultView

            Dim kx As Integer

            Dim dbdv1 As Integer

            For kx = 0 To dbd.Count - 1
                If distinct Then
                    dbdv1 = -1
                    Do
                        dbdv1 = combobox1.findstring(dbd(kx).row.item(field), dbdv1)
                        If dbdv1 <> -1 Then
                            Exit Do
                        End If
                    Loop While dbdv1 <> -1
                    If dbdv1 = -1 Then
                        combobox1.items.add(dbd(kx).row.item(field))

                    End If
                Else
                    combobox1.items.add(dbd(kx).row.item(field))
                End If
            Next

            dbd = Nothing
        End If

        If exmsg <> "" Then combobox1.Text = exmsg

        If selectfirst Then
            If combobox1.Items.Count > 0 Then
                combobox1.SelectedIndex = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same filling as combolist2012, plus use of sqlstr: for a DataTable it becomes the RowFilter,
    ''' and an OleDbCommand or SqlCommand in dv only selects running sqlstr through
    ''' Database.Loadtable. Errors are shown, and their text is written into the control's Text.
    ''' </summary>
    Public Sub combolist(ByVal sqlstr As String, ByVal field As String, ByVal combobox1 As Object, ByVal dv As Object,
     Optional ByVal addtext As String = "", Optional ByVal selectfirst As Boolean = False, Optional ByVal distinct As Boolean = False)
        '一般combobox给一个初始值("")

        Dim sjk1 As DataTable
        Dim dbdv As DataView
        Dim exmsg As String
        Dim XX() As String

        If combobox1 Is Nothing Then
            MsgBox("控件未发现！-combolist")
            Exit Sub
        End If

        If InStr("combobox listbox", LCase(combobox1.GetType().Name)) <= 0 Then
            MsgBox("控件类型错误！-combolist")
            Exit Sub
        End If


        If dv Is Nothing Then
            MsgBox("数据未发现！-combolist")
            Exit Sub
        End If

        combobox1.Items.Clear()

        If LCase(combobox1.GetType().Name) = "combobox" Then
            Dim cb9 As ComboBox
            cb9 = combobox1
            cb9.Text = ""
            cb9.SelectedText = ""
            cb9.SelectedValue = ""
        End If

        exmsg = ""

        If addtext <> "" Then
            If addtext = " " Then
                combobox1.Items.Add("")
            Else
                combobox1.Items.Add(addtext)

            End If
        End If

        Dim dvm1 As String

        dvm1 = LCase(dv.GetType().Name)

        If dvm1 = "string" Then

            XX = Split(field, "|")

            Dim i As Integer

            For i = 0 To XX.Length - 1

                combobox1.Items.Add(XX(i))

            Next

        ElseIf dvm1 = "dataview" Then

            dbdv = dv
            Dim kx As Integer
            Dim dbdv1 As Integer

            For kx = 0 To dbdv.Count - 1

                If distinct Then
                    dbdv1 = -1

                    Do
                        dbdv1 = combobox1.findstring(dbdv(kx).row.item(field), dbdv1)
                        If dbdv1 <> -1 Then
                            Exit Do
                        End If
                    Loop While dbdv1 <> -1

                    If dbdv1 = -1 Then
                        combobox1.items.add(dbdv(kx).row.item(field))
                    End If

                Else
                    combobox1.items.add(dbdv(kx).row.item(field))
                End If


            Next

            dbdv = Nothing

        ElseIf dvm1 = "datatable" Then

            sjk1 = dv
            Dim dbd As DataView

            Try
                ' The filter stays on the table's DefaultView after this call. If it fails, the
                ' view keeps its earlier filter and its rows are still listed.
                sjk1.DefaultView.RowFilter = sqlstr
            Catch ex As Exception

                exmsg = "combolist 中 " & ex.Message
                MsgBox(exmsg)
            End Try


            dbd = sjk1.DefaultView

            Dim kx As Integer

            Dim dbdv1 As Integer

            For kx = 0 To dbd.Count - 1
                If distinct Then
                    dbdv1 = -1
                    Do
                        dbdv1 = combobox1.findstring(dbd(kx).row.item(field), dbdv1)
                        If dbdv1 <> -1 Then
                            Exit Do
                        End If
                    Loop While dbdv1 <> -1
                    If dbdv1 = -1 Then
                        combobox1.items.add(dbd(kx).row.item(field))

                    End If
                Else
                    combobox1.items.add(dbd(kx).row.item(field))
                End If
            Next

            dbd = Nothing
        ElseIf LCase(dvm1) = "oledbcommand" Or LCase(dvm1) = "sqlcommand" Then

            Dim dbt1 As DataTable

            Try
                dbt1 = Database.Loadtable(sqlstr, CommandType.Text)

                Dim kx As Integer
                Dim dbdv1 As Integer

                For kx = 0 To dbt1.Rows.Count - 1

                    If distinct = False Then

                        combobox1.items.add(dbt1.Rows(kx).Item(field))


                    Else
                        dbdv1 = -1

                        Do
                            dbdv1 = combobox1.findstring(dbt1.Rows(kx).Item(field), dbdv1)
                            If dbdv1 <> -1 Then
                                Exit Do
                            End If
                        Loop While dbdv1 <> -1

                        If dbdv1 = -1 Then
                            combobox1.items.add(dbt1.Rows(kx).Item(field))
                        End If
                    End If
                Next

            Catch ex As Exception
                MsgBox(ex.Message & "[" & sqlstr & "] 请重新操作！error from <combolist>", MsgBoxStyle.Critical)
                exmsg = ex.Message & "[" & sqlstr & "] 请重新操作！error from <combolist>"
            End Try

        End If


        If exmsg <> "" Then combobox1.Text = exmsg

        If selectfirst Then
            If combobox1.Items.Count > 0 Then
                combobox1.SelectedIndex = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Adds a node for each row under tr, nested by pid. The text is BH, or "(BH)PARM" when they
    ''' differ, e.g. "(01)Cash", the same "(code)text" form that getvalue and setvalue parse. Name
    ''' holds id, which later rows search for as their pid.
    ''' </summary>
    Public Sub create_treevie(ByVal tr As TreeNode, ByVal db As DataTable, Optional ByVal creatroot As Boolean = True)
        Dim i As Short
        Dim myphone As String
        Dim mytreeNode As TreeNode()
        Dim mytreeNode1 As TreeNode
        Dim sjk As TreeNode

        sjk = tr

        For i = 0 To db.Rows.Count - 1

            If db.Rows(i)("PARM") = db.Rows(i)("BH") Then
                myphone = db.Rows(i)("BH")
            Else
                myphone = "(NNNNBH)NNNNPARM".Replace("NNNNBH", db.Rows(i)("BH"))
                myphone = myphone.Replace("NNNNPARM", db.Rows(i)("PARM"))
            End If

            mytreeNode1 = New TreeNode(myphone)

            mytreeNode1.Name = db.Rows(i)("id")
            mytreeNode1.Tag = db.Rows(i)("bh")
            ' Searches all levels below tr for a node named pid; a parent must come earlier in db,
            ' otherwise its child is added directly under tr.
            mytreeNode = sjk.Nodes.Find(db.Rows(i)("pid"), True)

            If mytreeNode.Length > 0 Then
                mytreeNode(0).Nodes.Add(mytreeNode1)
            Else
                sjk.Nodes.Add(mytreeNode1)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a menu tree the same way as create_treevie but at the TreeView's top level: text BH,
    ''' Name id, Tag authkey, ImageIndex imagekey, and rows whose pid is not found yet become roots.
    ''' </summary>
    Public Sub tree_menu(ByVal tr As TreeView, ByVal db As DataTable)
        tr.FullRowSelect = True
        tr.ShowLines = False
        tr.Cursor = Cursors.Hand
        tr.ItemHeight = 18
        tr.Indent = 0
        Dim toptext As String
        Dim ft11 As New System.Drawing.Font("微软雅黑", 9.0!)
        tr.Font = ft11
        tr.ForeColor = Color.Black

        Dim icount As Short
        Dim sjk2 As TreeNode() '方法FIND是返回一个TREENODE数组集合。
        Dim mytreeNode1 As TreeNode

        For icount = 0 To db.Rows.Count - 1

            toptext = db.Rows(icount)("BH")

            mytreeNode1 = New TreeNode(toptext)
            mytreeNode1.Name = db.Rows(icount)("id")
            mytreeNode1.Tag = db.Rows(icount)("authkey")
            mytreeNode1.ImageIndex = db.Rows(icount)("imagekey")

            sjk2 = tr.Nodes.Find(db.Rows(icount)("pid"), True)  '查找nodes集合中NAME=父ID的节点


            If sjk2.Length > 0 Then
                sjk2(0).Nodes.Add(mytreeNode1)
            Else
                tr.Nodes.Add(mytreeNode1)
            End If

        Next

    End Sub
    ''' <summary>
    ''' Increments the last two digits of a code: "A0109" gives "A0110". "A0199" gives 100, and
    ''' Format "00" then yields "A01100", one character longer. Codes shorter than 2 return Nothing,
    ''' and non-digit endings make CInt throw.
    ''' </summary>
    Public Function get_xbh(ByVal obh As String, Optional ByVal le As Short = 2) As String
        Dim sz As Short

        If obh.Length < 2 Then Return Nothing

        sz = CInt(obh.Substring(obh.Length - 2, 2)) + 1

        Return obh.Substring(0, obh.Length - 2) + Format(sz, "00")

    End Function
    ''' <summary>
    ''' Appends one styled column per idb row to dav, builds a table with matching typed columns,
    ''' replaces any table named dataname in dat with it and binds dav to it. It stores dataname and
    ''' idb in _dname and _dinfo before the null check, so a Nothing idb still clears _dinfo.
    ''' Duplicate field names after stripping prefixes make the table's Columns.Add throw.
    ''' </summary>
    Public Sub madedatagrid2012(ByVal dav As DataGridView, ByVal dataname As String, ByVal idb As DataTable)
        Dim field As String
        Dim dsty As DataGridViewColumn
        Dim dsty1 As DataTable
        Dim dscol8 As DataColumn
        Dim tp As Type

        Dim mdc As DataGridViewCellStyle

        _dname = dataname
        _dinfo = idb

        If idb Is Nothing Then Exit Sub

        Dim i3 As Integer

        mdc = New DataGridViewCellStyle
        mdc.BackColor = Color.WhiteSmoke
        dav.AlternatingRowsDefaultCellStyle = mdc


        mdc = New DataGridViewCellStyle
        mdc.BackColor = SystemColors.Control
        Dim ft11 As New System.Drawing.Font("微软雅黑", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        mdc.Font = ft11
        mdc.ForeColor = SystemColors.WindowText
        mdc.SelectionBackColor = SystemColors.Highlight
        mdc.SelectionForeColor = SystemColors.HighlightText
        mdc.WrapMode = DataGridViewTriState.True
        mdc.Alignment = DataGridViewContentAlignment.MiddleCenter
        mdc.WrapMode = DataGridViewTriState.False
        dav.ColumnHeadersDefaultCellStyle = mdc

        dav.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize

        mdc = New DataGridViewCellStyle
        mdc.Alignment = DataGridViewContentAlignment.MiddleLeft
        mdc.BackColor = SystemColors.Window

        mdc.Font = ft11
        mdc.ForeColor = SystemColors.ControlText
        mdc.SelectionBackColor = SystemColors.Highlight
        mdc.SelectionForeColor = SystemColors.HighlightText
        mdc.WrapMode = DataGridViewTriState.False
        dav.DefaultCellStyle = mdc

        mdc = New DataGridViewCellStyle
        mdc.Alignment = DataGridViewContentAlignment.MiddleLeft
        mdc.BackColor = SystemColors.Control

        mdc.Font = ft11
        mdc.ForeColor = SystemColors.WindowText
        mdc.SelectionBackColor = SystemColors.Highlight
        mdc.SelectionForeColor = SystemColors.HighlightText
        mdc.WrapMode = DataGridViewTriState.True
        dav.RowHeadersDefaultCellStyle = mdc

        dav.RowTemplate.Height = 23
        dav.AllowUserToAddRows = False

        dsty1 = New DataTable(dname)

        For i3 = 0 To idb.Rows.Count - 1

            field = idb.Rows(i3)("tabfield")
            If field.IndexOf(" as ") > 0 Then    'as 后字符为字段名
                field = field.Substring(field.IndexOf(" as ") + 4)
            End If
            If field.IndexOf(".") > 0 Then
                field = field.Substring(field.IndexOf(".") + 1)

            End If

            mdc = New DataGridViewCellStyle

            ' d_control picks the column kind; any other value, including empty, gives a text
            ' column.
            Select Case LCase(idb.Rows(i3)("d_control"))
                Case "combobox"
                    dsty = New DataGridViewComboBoxColumn
                Case "checkbox"
                    dsty = New DataGridViewCheckBoxColumn
                Case "image"
                    dsty = New DataGridViewImageColumn
                Case Else
                    dsty = New DataGridViewTextBoxColumn
            End Select

            If LCase(idb.Rows(i3)("d_control")) = "checkbox" Then
                mdc.Alignment = DataGridViewContentAlignment.MiddleCenter
            Else
                ' i_align 4 centers and 7 right-aligns; check box columns are always centered.
                Select Case idb.Rows(i3).Item("i_align")
                    Case 4
                        mdc.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 7
                        mdc.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case Else
                        mdc.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select

            End If

            dsty.Name = field
            dsty.Width = CType(idb.Rows(i3).Item("d_width"), Integer)
            dsty.ReadOnly = CType(idb.Rows(i3).Item("d_readonly"), Boolean)
            dsty.HeaderText = CType(idb.Rows(i3).Item("i_headtext"), String)
            dsty.DataPropertyName = field
            ' The bound table's type comes from gettype2012, which is not always the grid column's
            ' ValueType set below: "integer" is Decimal in the table but Integer in the grid.
            tp = gettype2012(idb.Rows(i3).Item("i_type"))

            dscol8 = New DataColumn(field, tp)
            dsty1.Columns.Add(dscol8)

            If idb.Rows(i3)("d_fill") = True Then
                dsty.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Else
                dsty.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            End If

            ' A d_fillwidth of 0 becomes 1, because FillWeight must be positive.
            dsty.FillWeight = CType(IIf(idb.Rows(i3)("d_fillwidth") = 0, 1, idb.Rows(i3)("d_fillwidth")), Single)
            dsty.MinimumWidth = CType(idb.Rows(i3)("d_miniwidth"), Integer)
            dsty.Visible = CType(idb.Rows(i3)("d_visibled"), Boolean)

            dsty.DefaultCellStyle = mdc

            Select Case idb.Rows(i3).Item("i_type").ToString.ToLower
                Case "boolean", "bit"
                    dsty.ValueType = GetType(Boolean)
                Case "int", "integer"
                    dsty.ValueType = GetType(Integer)
                Case Else
                    dsty.ValueType = GetType(String)
            End Select

            dav.Columns.AddRange(New DataGridViewColumn() {dsty})
        Next


        deletetable(dat, dataname)
        dat.Tables.Add(dsty1)

        ' Looks the table up by dname, which now returns dataname; if dataname was Nothing, it
        ' returns "defult" instead.
        dav.DataSource = dat.Tables(dname)


    End Sub

    ''' <summary>
    ''' Maps a metadata type name, ignoring case, to a .NET type for DataColumn creation. "integer"
    ''' maps to Decimal while "int" maps to Integer; "date" and any unknown name fall back to
    ''' String.
    ''' </summary>
    Public Function gettype2012(ByVal tab As String) As Type
        Dim strings1 As String

        strings1 = LCase(tab)

        If strings1 = "string" Then
            Return GetType(String)
        ElseIf strings1 = "varchar" Then
            Return GetType(String)
        ElseIf strings1 = "integer" Then
            Return GetType(Decimal)
        ElseIf strings1 = "int" Then
            Return GetType(Integer)
        ElseIf strings1 = "decimal" Then
            Return GetType(Decimal)
        ElseIf strings1 = "datetime" Then
            Return GetType(Date)
        ElseIf strings1 = "boolean" Then
            Return GetType(Boolean)
        Else
            Return GetType(String)
        End If


    End Function

    ''' <summary>
    ''' One result entry of get_nodes: key holds a node Name, and search is "X" once that node's
    ''' children have been examined and "" before.
    ''' </summary>
    Public Structure nodelist
        Dim key As String
        Dim search As String
    End Structure

    ''' <summary>
    ''' Collects the Names of nod and of descendants whose Name starts with flag, following only
    ''' chains of matching nodes. Example with flag "A": root "A1" with children "A2" and "B1", and
    ''' "A2" with child "A3", gives A1, A2, A3, while B1's subtree is skipped. When nod itself does
    ''' not match, slot 0 stays with a Nothing key. Every Name must be non-empty, or Substring
    ''' throws.
    ''' </summary>
    Public Function get_nodes(ByVal nod As TreeNode, ByVal flag As String) As nodelist()

        Dim sga1(0) As nodelist

        Dim sga3 As nodelist

        Dim i As Integer
        Dim tgk1() As TreeNode
        Dim tgk2 As TreeNode

        If nod.Name.Substring(0, 1) = flag Then
            sga3.key = nod.Name
            sga3.search = "X"
            sga1(sga1.Length - 1) = sga3

        End If
        If nod.Nodes.Count > 0 Then
            For i = 0 To nod.Nodes.Count - 1
                If nod.Nodes(i).Name.Substring(0, 1) = flag Then

                    ReDim Preserve sga1(sga1.Length)
                    sga1(sga1.Length - 1).key = nod.Nodes(i).Name
                    sga1(sga1.Length - 1).search = ""

                End If
            Next
        End If

        Dim ilen1 As Integer

        ilen1 = 1

        Do
            For i = 0 To sga1.Length - 1
                If Not IsNothing(sga1(i).key) Then
                    If sga1(i).search = "" Then

                        ' Looks the node up again by Name under nod; with duplicate names the
                        ' first match is expanded.
                        tgk1 = nod.Nodes.Find(sga1(i).key, True)

                        If tgk1(0).Nodes.Count > 0 Then
                            For Each tgk2 In tgk1(0).Nodes
                                If tgk2.Name.Substring(0, 1) = flag Then
                                    ReDim Preserve sga1(sga1.Length)
                                    sga1(sga1.Length - 1).key = tgk2.Name
                                    sga1(sga1.Length - 1).search = ""
                                End If
                            Next
                        End If

                    End If

                    sga1(i).search = "X"

                End If

            Next
            ' Repeats passes until one adds no entries, which catches children appended during the
            ' previous pass.
            If ilen1 <> sga1.Length Then
                ilen1 = sga1.Length
            Else
                Exit Do
            End If
        Loop While True
        Return sga1

    End Function

    ''' <summary>
    ''' Centers frm in its parent form's client area; nothing happens without a parent. The "/"
    ''' gives a Double that is rounded to even when stored: parent width 1000 and form width 401
    ''' give 299.5, stored as 300. A form larger than its parent gets a negative offset.
    ''' </summary>
    Public Sub autocenter(ByVal frm As Form)

        '重新定位
        Dim x, y As Integer

        If Not frm.ParentForm Is Nothing Then
            x = (frm.ParentForm.ClientSize.Width - frm.Size.Width) / 2
            y = (frm.ParentForm.ClientSize.Height - frm.Size.Height) / 2
            frm.Location = New Drawing.Point(frm.ParentForm.ClientRectangle.X + x, frm.ParentForm.ClientRectangle.Y + y)
        End If

    End Sub
    ''' <summary>
    ''' On the parent form only, sets a top-level control named "treeview1" (any case) to width 130
    ''' and shows one named "label7"; other controls and nested ones are untouched.
    ''' </summary>
    Public Sub restore_menu(ByVal frm As Form)
        Dim icount As Integer

        If frm.ParentForm Is Nothing Then
            Exit Sub
        End If

        For icount = 0 To frm.ParentForm.Controls.Count - 1
            If LCase(frm.ParentForm.Controls(icount).Name) = "treeview1" Then
                frm.ParentForm.Controls(icount).Width = 130
            End If
            If LCase(frm.ParentForm.Controls(icount).Name) = "label7" Then
                frm.ParentForm.Controls(icount).Visible = True
            End If


        Next

    End Sub

    ''' <summary>
    ''' Same centering as autocenter, written with an early exit when there is no parent form.
    ''' </summary>
    Public Sub CenterWithinParent(ByVal frm As Form)

        '重新定位
        Dim x, y As Integer

        If frm.ParentForm Is Nothing Then

            Exit Sub

        End If

        x = (frm.ParentForm.ClientSize.Width - frm.Size.Width) / 2
        y = (frm.ParentForm.ClientSize.Height - frm.Size.Height) / 2
        frm.Location = New Drawing.Point(frm.ParentForm.ClientRectangle.X + x, frm.ParentForm.ClientRectangle.Y + y)

    End Sub

    ''' <summary>
    ''' Creates an empty metadata table whose columns are the ones input2012, madedatagrid2012 and
    ''' the SQL builders read; columns created without a type are String. input2012 later adds the
    ''' location_L and location_T columns itself.
    ''' </summary>
    Public Function createctab(ByVal dname) As DataTable

        Dim ctabb As DataTable
        Dim col1 As DataColumn

        ctabb = New DataTable(dname)

        col1 = New DataColumn("id", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("fun", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("bktext")
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("tabfield")
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("showorder", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_headtext", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_controltype", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_type", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_long", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_align", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_parm", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_visible", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_dataformat", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_cheight", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_addspace", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_LF", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_save", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_enable", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_initstring", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_must", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_width", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_miniwidth", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_fillwidth", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_readonly", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_fill", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_visibled", GetType(Boolean))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_control", GetType(String))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_order", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("i_width", GetType(Int16))
        ctabb.Columns.Add(col1)
        col1 = New DataColumn("d_is", GetType(Boolean))
        ctabb.Columns.Add(col1)

        Return ctabb

    End Function

    ''' <summary>
    ''' Appends one metadata row with all values in createctab's column order and returns the same
    ''' table, so calls can be chained. Values go through the columns' types on assignment, for
    ''' example the i_align string into an Int16 column, so text that does not convert throws.
    ''' </summary>
    Public Function itab(ByVal temp As DataTable, ByVal id As Int16, ByVal fun As String, ByVal bktext As String,
                         ByVal tabfield As String, ByVal showorder As Int16, ByVal i_headtext As String, ByVal i_controltype As String,
                         ByVal i_type As String, ByVal i_long As Int16, ByVal i_align As String, ByVal i_parm As String, ByVal i_visible As Boolean,
                         ByVal i_dataformat As String, ByVal i_cheight As Int16, ByVal i_addspace As Boolean, ByVal i_LF As Boolean,
                         ByVal i_save As Boolean, ByVal i_enable As Boolean, ByVal i_initstring As String, ByVal i_must As Boolean,
                         ByVal d_width As Int16, ByVal d_miniwidth As Int16, ByVal d_fillwidth As Boolean,
                         ByVal d_readonly As Boolean, ByVal d_fill As Boolean, ByVal d_visibled As Boolean, ByVal d_control As String,
                         ByVal d_order As Int16, ByVal i_width As Int16, ByVal d_is As Boolean) As DataTable


        Dim sjh As DataRow

        sjh = temp.Rows.Add()
        sjh("id") = id
        sjh("fun") = fun
        sjh("bktext") = bktext
        sjh("tabfield") = tabfield
        sjh("showorder") = showorder
        sjh("i_headtext") = i_headtext
        sjh("i_controltype") = i_controltype
        sjh("i_type") = i_type
        sjh("i_long") = i_long
        sjh("i_align") = i_align
        sjh("i_parm") = i_parm
        sjh("i_visible") = i_visible
        sjh("i_dataformat") = i_dataformat
        sjh("i_cheight") = i_cheight
        sjh("i_addspace") = i_addspace
        sjh("i_LF") = i_LF
        sjh("i_save") = i_save
        sjh("i_enable") = i_enable
        sjh("i_initstring") = i_initstring
        sjh("i_must") = i_must
        sjh("d_width") = d_width
        sjh("d_miniwidth") = d_miniwidth
        sjh("d_fillwidth") = d_fillwidth
        sjh("d_readonly") = d_readonly
        sjh("d_fill") = d_fill
        sjh("d_visibled") = d_visibled
        sjh("d_control") = d_control
        sjh("d_order") = d_order
        sjh("i_width") = i_width
        sjh("d_is") = d_is
        Return temp

    End Function

End Class
