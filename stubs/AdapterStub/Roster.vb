' Stands in for the installation on the bus: four control gear and three control devices, some of
' them without a short address so that "New" addressing has work.
Module Roster
    Public Sub Fill(bus As Bus)
        Dim led As New Gear("LED driver", {6, 49, 50, 51, 52}, 85) With {.ShortAddr = 0, .RandomAddr = &H3A91C4, .Groups = 3}
        led.Scenes(0) = 254 : led.Scenes(1) = 170 : led.Scenes(2) = 0
        led.Banks(0) = Bank0(4012345100112, &H10A3F2, 207, False)
        led.Banks(1) = New Bank(&H77).Put(3, 4012345300178, 6).Put(9, &H2207B1, 8).Put(&H11, 3, 2).Put(&H13, 24).Put(&H14, 19) _
            .Put(&H15, 36, 2).Put(&H17, 3, 2).Put(&H19, 198, 2).Put(&H1B, 264, 2).Put(&H1D, 4200, 3).Put(&H20, 83).Put(&H21, 4000, 2) _
            .Put(&H23, 1).Text(&H24, "RAL 9016", 24).Text(&H3C, "Linear pendant 1500 mm", 60)
        led.Banks(2) = New Bank(31).Text(12, "LED 35W CC", 12).Text(24, "CC350-D2", 8)
        led.Banks(201) = New Bank(6, 6).Put(3, 1).Put(4, 60).Put(5, 64).Put(6, 0)
        led.Banks(202) = Energy(184237, 34)
        led.Banks(203) = Energy(192880, 36)
        led.Banks(204) = Energy(171502, 31)
        led.Banks(205) = New Bank(&H1C).Put(3, 1).Put(4, 18720000, 4).Put(8, 1432, 3).Put(&HB, 2301, 2).Put(&HD, 50).Put(&HE, 96) _
            .Put(&H1B, 105).Put(&H1C, 100)
        led.Banks(206) = New Bank(&H20).Put(3, 1).Put(4, 1432, 3).Put(7, 1432, 3).Put(&HA, 18432000, 4).Put(&HE, 18432000, 4) _
            .Put(&H12, 368, 2).Put(&H14, 950, 2).Put(&H20, 115)
        led.Banks(207) = New Bank(7).Put(3, 1).Put(4, 50).Put(5, 85).Put(6, 500, 2)
        bus.Gears.Add(led)

        Dim relay As New Gear("relay", {7}, 254) With {.ShortAddr = 1, .RandomAddr = &H7D0E52, .Groups = 2}
        relay.Banks(0) = Bank0(4012345100280, &H10A3F3, 0, False)
        bus.Gears.Add(relay)

        Dim colour As New Gear("tunable white", {8}, 85) With {.RandomAddr = &HC4F38B}
        colour.Banks(0) = Bank0(4012345100358, &H10A3F4, 0, False)
        bus.Gears.Add(colour)

        Dim em As New Gear("emergency", {1}, 254) With {.RandomAddr = &H1B6E27}
        em.Banks(0) = Bank0(4012345100426, &H10A3F5, 0, False)
        bus.Gears.Add(em)

        ' Instance types: 1 push-button, 2 absolute input (rotary), 3 occupancy, 4 light (10 bits, left-aligned).
        Dim pir As New InputDevice("occupancy and light sensor", New Instance(3, 2, 0), New Instance(4, 10, 420 << 6)) With {.ShortAddr = 0, .RandomAddr = &H52A3D9}
        pir.Banks(0) = Bank0(4012345200102, &H20B114, 3, True)
        pir.Banks(2) = Product(&H120301, "PIR 360 DL", "PIR360DL")
        pir.Banks(3) = Config(True, &H9, {18, 255, 4, &HF4, 1, 0, 0, 60, 6}, {&H81})
        bus.Devices.Add(pir)

        Dim buttons As New InputDevice("push-buttons", New Instance(1, 1, 0), New Instance(1, 1, 0), New Instance(1, 1, 0), New Instance(1, 1, 0)) With {.RandomAddr = &HE8207A}
        buttons.Banks(0) = Bank0(4012345200270, &H20B115, 3, True)
        buttons.Banks(2) = Product(&H120410, "Pushbutton 4", "PB4")
        buttons.Banks(3) = Config(False, 0, {0, 0, 0, 0}, {&H81, &H83, &H1, &H3})
        bus.Devices.Add(buttons)

        Dim rotary As New InputDevice("rotary", New Instance(2, 8, 128), New Instance(1, 1, 0)) With {.ShortAddr = 2, .RandomAddr = &H9C4415}
        rotary.Banks(0) = Bank0(4012345200348, &H20B116, 3, True)
        rotary.Banks(2) = Product(&H120520, "Rotary dim", "ROT-TW")
        rotary.Banks(3) = Config(False, &H1, {3, 65, 27, 1, 10, 1, 40, 200}, {&H81})
        bus.Devices.Add(rotary)
    End Sub

    ' Bank 0 as IEC 62386 lays it out, for a control gear or a control device.
    Private Function Bank0(gtin As Long, serial As Long, lastBank As Integer, device As Boolean) As Bank
        Return New Bank(&H1A).Put(1, 0).Put(2, lastBank).Put(3, gtin, 6).Put(9, &H102, 2).Put(&HB, serial, 8).Put(&H13, &H100, 2) _
            .Put(&H15, 8).Put(&H16, If(device, &HFF, 8)).Put(&H17, If(device, 8, &HFF)).Put(&H18, If(device, 1, 0)) _
            .Put(&H19, If(device, 0, 1)).Put(&H1A, 0)
    End Function

    ' Part 252 energy bank: scale 0 (Wh, W), 6-byte energy, 4-byte power.
    Private Function Energy(wh As Long, watt As Long) As Bank
        Return New Bank(&HF).Put(3, 1).Put(4, 0).Put(5, wh, 6).Put(&HB, 0).Put(&HC, watt, 4)
    End Function

    ' Bank 2 of the input devices: manufacturer, article number, product name and type.
    Private Function Product(article As Long, name As String, type As String) As Bank
        Return New Bank(&H2A).Put(3, 1).Text(7, "ACME Light", 12).Put(&H13, article, 4).Text(&H17, name, 12).Text(&H23, type, 8)
    End Function

    ' Bank 3 of the input devices: option register, block one, then blocks two to five
    ' (targets 0xFF = none, modes 0, levels 254, long-press 0) in the 24- or 48-entry layout.
    Private Function Config(layout48 As Boolean, options As Integer, blockOne As Integer(), targets As Integer()) As Bank
        Dim b = New Bank(&HFE, 3).Put(3, options)
        Dim starts = If(layout48, {&H24, &H54, &H84, &HB4, &HE4}, {&H24, &H38, &H50, &H68, &H80})
        Dim fills = {&HFF, 0, &HFE, 0}
        For k = 0 To 3
            For o = starts(k) To starts(k + 1) - 1 : b.Data(o) = fills(k) : Next
        Next
        For i = 0 To blockOne.Length - 1 : b.Data(4 + i) = blockOne(i) : Next
        For i = 0 To targets.Length - 1 : b.Data(&H24 + i) = targets(i) : Next
        Return b
    End Function
End Module
