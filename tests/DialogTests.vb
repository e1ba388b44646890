' One test for each thing the dialog does, then the rules and error paths that approval rests on.
Public Class DialogTests

    ''' <summary>
    ''' Checks the state right after the dialog is shown. The approval box must lie within the
    ''' minute up to the server clock, which is read here after the form has filled the box. The
    ''' receiving-warehouse box must carry key 1 in its Tag, and the slip-type box must show "Trả
    ''' tồn vật tư".
    ''' </summary>
    <Fact>
    Public Sub Open_ShowsServerTimeAndFirstOfferedWarehouseAndType()
        Dim f = Moi()
        Chay(f, Sub()
                    Dim gio As DateTime = CDate(duLieuLamViec_.TruyVan("select localtimestamp").Rows(0)(0))
                    Assert.InRange(CDate(O(f, "ucdatengayduyet").Value), gio.AddMinutes(-1), gio)
                    Assert.Equal(1, O(f, "txtkhonhap").Tag)
                    Assert.Equal("Trả tồn vật tư", O(f, "txtLoaiPhieu").Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Pick_MatchesCodeOrNameBeginningOfOfferedRowsAndKeepsFreeTextWhereAllowed()
        Dim f = Moi()
        Chay(f, Sub()
                    ' Go types the text and then moves focus away, so each pick below happens on
                    ' leaving the box. "kho l" matches the beginning of a name regardless of case,
                    ' and "4" matches a code.
                    Go(f, "txtkhonhap", "kho l")
                    Assert.Equal("Kho lẻ", O(f, "txtkhonhap").Text)
                    Go(f, "txtkhonhap", "4")
                    Assert.Equal("Kho khóa sổ", O(f, "txtkhonhap").Text)
                    ' "Kho cũ" begins no offered row, so both the text and the Tag are expected to
                    ' be cleared. The slip type behaves the same way, while the place box keeps
                    ' free text such as "Phòng 9".
                    Go(f, "txtkhonhap", "Kho cũ")
                    Assert.Equal("", O(f, "txtkhonhap").Text)
                    Assert.Null(O(f, "txtkhonhap").Tag)
                    Go(f, "txtLoaiPhieu", "Trả tồn thuốc")
                    Assert.Equal("", O(f, "txtLoaiPhieu").Text)
                    Go(f, "txtDiaDiem", "Phòng 9")
                    Assert.Equal("Phòng 9", O(f, "txtDiaDiem").Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub UnitFilter_LimitsPeopleToTheChosenUnitAndNoUnitListsEveryone()
        Dim f = Moi()
        Chay(f, Sub()
                    ' After the unit "Khoa Nội" is chosen, "lê" matches no giver in that unit and
                    ' stays as typed, while "tr" picks "Trần Thị Bình". Clearing the unit with ""
                    ' lifts the limit, so "lê" then picks "Lê Văn Cường".
                    Go(f, "txtdvg", "Khoa Nội")
                    Go(f, "txtnguoigiao", "lê")
                    Assert.Equal("lê", O(f, "txtnguoigiao").Text)
                    Go(f, "txtnguoigiao", "tr")
                    Assert.Equal("Trần Thị Bình", O(f, "txtnguoigiao").Text)
                    Go(f, "txtbpn", "Khoa Ngoại")
                    Go(f, "txtnguoinhan", "ph")
                    Assert.Equal("ph", O(f, "txtnguoinhan").Text)
                    Go(f, "txtdvg", "")
                    Go(f, "txtnguoigiao", "lê")
                    Assert.Equal("Lê Văn Cường", O(f, "txtnguoigiao").Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub Approve_SavesNamesAgainstTheirUnitsAndRemembersChoices()
        ' The tick count makes a name that no earlier run has saved, so the counts of 1 at the end
        ' mean exactly one row was added by this run.
        Dim ten As String = "Người " & DateTime.Now.Ticks
        Dim f = Moi()
        Assert.Equal(DialogResult.OK, Chay(f, Sub()
                                                   Go(f, "txtkhonhap", "Kho phụ")
                                                   Go(f, "txtLoaiPhieu", "Trả tồn khác")
                                                   ' Units are picked by code here, which the asserts
                                                   ' below read back as madvg 10 and mabpn 11.
                                                   Go(f, "txtdvg", "10")
                                                   Go(f, "txtbpn", "11")
                                                   Go(f, "txtnguoigiao", ten)
                                                   Go(f, "txtnguoinhan", ten)
                                                   Go(f, "txtDiaDiem", ten)
                                                   ' F2 approves from the keyboard; the test expects it
                                                   ' to close the dialog with OK.
                                                   Phim(f, Keys.F2)
                                               End Sub))
        ' By this expectation, "Kho phụ" is warehouse key 5 and "Trả tồn khác" is type 3.
        Assert.Equal({3, 5, 10, 11}, {f.maloai, f.makk, f.madvg, f.mabpn})
        Assert.Equal("", f.soPhieu)
        Assert.Empty(ThongBaoDaHien)
        ' Dem takes the column name from the table name after its first six letters, so
        ' "dmduocnguoigiao" is searched on nguoigiao. The giver and the place are expected under
        ' the giving unit 10, and the receiver under the receiving unit 11.
        Assert.Equal({1, 1, 1}, {Dem("dmduocnguoigiao", 10, ten), Dem("dmduocdiadiem", 10, ten), Dem("dmduocnguoinhan", 11, ten)})
        ' This form is built without Moi, so it shares the same settings file and connection.
        ' Opening it must restore warehouse 5 and type 3.
        Dim g As New frmDuyetTraTonVeKho With {.loailydothongke = 1}
        Chay(g, Sub() Assert.Equal({5, 3}, {O(g, "txtkhonhap").Tag, O(g, "txtLoaiPhieu").Tag}))
    End Sub

    <Fact>
    Public Sub Approve_FailedSaveShowsMessageAndStillCloses()
        Dim f = Moi()
        Assert.Equal(DialogResult.OK, Chay(f, Sub()
                                                   Go(f, "txtdvg", "10")
                                                   ' 101 characters exceed a character varying(100)
                                                   ' column, so the save fails. The dialog is still
                                                   ' expected to return OK, with exactly one message
                                                   ' holding the database's text.
                                                   Go(f, "txtnguoigiao", New String("x"c, 101))
                                                   O(f, "btnOk").PerformClick()
                                               End Sub))
        Assert.Contains("character varying(100)", Assert.Single(ThongBaoDaHien))
    End Sub

    <Fact>
    Public Sub Approve_StopsOnEachRuleInOrderAndSavesNothingUntilValid()
        Dim ten As String = "Người " & DateTime.Now.Ticks
        Dim f = Moi()
        ' A creation date of tomorrow trips the first rule. dungLai then clicks OK, requires the
        ' form to stay open, and checks the newest message.
        f.ngayLap = DateTime.Now.AddDays(1)
        Assert.Equal(DialogResult.OK, Chay(f, Sub()
                                                   Go(f, "txtnguoigiao", ten)
                                                   Dim dungLai = Sub(ByVal noiDung As String)
                                                                     O(f, "btnOk").PerformClick()
                                                                     Assert.True(f.Visible)
                                                                     Assert.Contains(noiDung, ThongBaoDaHien.Last())
                                                                 End Sub
                                                   ' The rules are expected to stop in this order:
                                                   ' creation date, empty slip type, empty warehouse,
                                                   ' no right on "Kho lẻ", and closed books on "Kho
                                                   ' khóa sổ".
                                                   dungLai("Ngày lập")
                                                   f.ngayLap = Today
                                                   Go(f, "txtLoaiPhieu", "")
                                                   dungLai("Loại phiếu")
                                                   Go(f, "txtLoaiPhieu", "2")
                                                   Go(f, "txtkhonhap", "")
                                                   dungLai("kho nhập")
                                                   Go(f, "txtkhonhap", "Kho lẻ")
                                                   dungLai("quyền")
                                                   Go(f, "txtkhonhap", "Kho khóa sổ")
                                                   dungLai("khóa")
                                                   ' There are five messages, one per refused click,
                                                   ' and no warehouse has yet been remembered under the
                                                   ' key f.Name & "txtkhonhap".
                                                   Assert.Equal(5, ThongBaoDaHien.Count)
                                                   Assert.Equal("", mIni_.ReadString(f.Name & "txtkhonhap", "", f.Name, Nothing))
                                                   Go(f, "txtkhonhap", "Kho chính")
                                                   O(f, "btnOk").PerformClick()
                                               End Sub))
        ' The slip number is expected to be "TV" plus the two-digit year of the approval date. No
        ' unit was chosen, so madvg is Nothing and no giver row exists under unit 10.
        Assert.Equal("TV" & f.ngayDuyet.ToString("yy"), f.soPhieu)
        Assert.Null(f.madvg)
        Assert.Equal(0, Dem("dmduocnguoigiao", 10, ten))
    End Sub

    <Fact>
    Public Sub Cancel_EscClosesWithoutSavingOrRemembering()
        Dim ten As String = "Người " & DateTime.Now.Ticks
        Dim f = Moi()
        Assert.Equal(DialogResult.Cancel, Chay(f, Sub()
                                                       Go(f, "txtkhonhap", "Kho phụ")
                                                       Go(f, "txtdvg", "10")
                                                       Go(f, "txtnguoigiao", ten)
                                                       ' Escape must return Cancel, leaving neither a
                                                       ' remembered warehouse nor a saved giver.
                                                       Phim(f, Keys.Escape)
                                                   End Sub))
        Assert.Equal("", mIni_.ReadString(f.Name & "txtkhonhap", "", f.Name, Nothing))
        Assert.Equal(0, Dem("dmduocnguoigiao", 10, ten))
    End Sub

    <Fact>
    Public Sub Keys_EnterAndTabMoveForwardShiftMovesBack()
        Dim f = Moi()
        Chay(f, Sub()
                    f.ActiveControl = O(f, "txtkhonhap")
                    ' Enter is sent for the steps whose target starts with "txtn", and Tab for the
                    ' rest. The two date-time steps both report ucdatengayduyet, because the
                    ' form's active control stays that box while focus moves from its date field
                    ' to its time field.
                    For Each buoc In {"ucdatengayduyet", "ucdatengayduyet", "txtLoaiPhieu", "txtdvg", "txtnguoigiao", "txtbpn", "txtnguoinhan", "txtDiaDiem", "txtghichu"}
                        Phim(f, If(buoc.StartsWith("txtn"), Keys.Return, Keys.Tab))
                        Assert.Equal(buoc, f.ActiveControl.Name)
                    Next
                    ' Both Shift+Tab and Shift+Enter are expected to step back one field.
                    Phim(f, Keys.Shift Or Keys.Tab)
                    Assert.Equal("txtDiaDiem", f.ActiveControl.Name)
                    Phim(f, Keys.Shift Or Keys.Return)
                    Assert.Equal("txtnguoinhan", f.ActiveControl.Name)
                End Sub)
    End Sub

    <Fact>
    Public Sub Captions_F11SavesEditedCaptionsShownAtOnceAndOnNextOpen()
        Dim f = Moi()
        ' sua sets the "new text" column of the row whose name cell matches, then clicks the named
        ' button, if one is given.
        Dim sua = Sub(ByVal h As Form, ByVal ten As String, ByVal chu As String, ByVal nut As String)
                      For Each dong As DataGridViewRow In CType(O(h, "luoi"), DataGridView).Rows
                          If CStr(dong.Cells(0).Value) = ten Then dong.Cells(2).Value = chu
                      Next
                      If nut <> "" Then O(h, nut).PerformClick()
                  End Sub
        Chay(f, Sub()
                    ' Chay runs XuLyHopThoai only once and then clears it, so each F11 needs its
                    ' own handler. Here the first edit is cancelled and Label1 must keep "Ngày
                    ' duyệt:".
                    XuLyHopThoai = Sub(h) sua(h, "Label1", "Bỏ qua:", "btnClose")
                    Phim(f, Keys.F11)
                    XuLyHopThoai = Sub(h)
                                       sua(h, "Label2", "Kho nhận:", "")
                                       sua(h, f.Name, "Duyệt trả kho", "btnOk")
                                   End Sub
                    Phim(f, Keys.F11)
                    ' The second edit was accepted with OK, so it must show at once on this form.
                    Assert.Equal({"Kho nhận:", "Duyệt trả kho", "Ngày duyệt:"}, {O(f, "Label2").Text, f.Text, O(f, "Label1").Text})
                End Sub)
        ' A fresh form must read the saved captions back when it opens.
        Dim g As New frmDuyetTraTonVeKho
        Chay(g, Sub() Assert.Equal({"Kho nhận:", "Duyệt trả kho", "Ngày duyệt:"}, {O(g, "Label2").Text, g.Text, O(g, "Label1").Text}))
    End Sub
End Class
