Option Strict Off
Option Explicit On

Partial Public Class clsElreria

#Region "Dovetail Bearings - 360 Degree"

    ''' <summary>
    ''' Picks one row of the standard 360-degree dovetail table from MaxShaftDia and writes five
    ''' outputs: width across flats, slot width, stave carrier bore, stave size number and total
    ''' slot count. It then sets the stave name and thickness for that size. The rows step by 0.125
    ''' in shaft diameter from 6.75 up to 36. Every block is a separate If rather than an ElseIf, so
    ''' every test runs even after a match. The ranges do not overlap, so at most one block writes.
    ''' If an added range overlaps an existing one, the block further down wins, because it writes
    ''' last. A diameter that matches no block, such as one above 36, leaves all five outputs
    ''' unchanged. The final block then builds the name and thickness from whatever stave size was
    ''' already there.
    ''' </summary>
    Public Sub DovetailDataStandard()

        '   Dovetail Table 2 Across Flats, Width of Slot, Stave Carrier ID, No of Slot No, Total no of Slot in Stave Carrier

        If MaxShaftDia.Geti < 6.75 Then

            ' Below the smallest tabulated shaft the dimensions and slot count are set to zero.
            ' The stave size is set to 1, not 0, so the final block still passes its guard and
            ' assigns the size-1 name and thickness to these shafts.
            DovetailWidthAcrossFlats.Seti(0)
            ' GetPreferredHousingDiameters calls this method only for installation type 5, and
            ' only when MaxShaftDia.Geti is from 6.75 to 36 inclusive. It then reads
            ' DovetailWidthAcrossFlats back through GetM and rounds it to 0.01 for both housing
            ' diameters. On that path this zeroing branch and the unmatched case above 36 never
            ' run. Of the five outputs, only width across flats is read there; slot width, bore,
            ' size and slot count feed the stave name and thickness and anything else that reads
            ' them.
            DovetailWidthOfSlot.Seti(0)
            ' Every dimension in this method is written with Seti, and every range test reads
            ' MaxShaftDia.Geti, so bounds and outputs are all in inches. A row copied from a
            ' millimetre table must be converted before it is entered, or its bounds will never
            ' match and its outputs will be off by a factor of 25.4.
            DovetailStaveCarrierInsideDia.Seti(0)
            DovetailSizeNoOfStave.SetValue(1)
            ' No other branch writes a slot count of 0. Every tabulated row gives an even count
            ' from 12 to 32, so 0 here cannot be mistaken for any real row's count, while the
            ' stave size of 1 alone can.
            DovetailNoSlotTotal.SetValue(0)

        End If

        ' This exact-match block is needed because the test above excludes 6.75 with a strict
        ' less-than, and the next block starts strictly above 6.75. Without it, a diameter of
        ' exactly 6.75 would match nothing and keep stale outputs. The comparison is exact. A
        ' value a hair above 6.75 takes the next row, and one a hair below gets the all-zero
        ' result.
        If MaxShaftDia.Geti = 6.75 Then

            ' Width across flats is a tabulated value, not one computed from the bore. Here it is
            ' 8.14 against a bore of 7.5, a difference of 0.64, and the gap widens in larger rows.
            ' Copy new values from the table rather than deriving them from a neighbouring row.
            DovetailWidthAcrossFlats.Seti(8.14)
            ' Slot width is tied to stave size in every row: size 1 is 1.687, 2 is 1.812, 3 is
            ' 1.937, 4 is 2.062, 5 is 2.187, 6 is 2.312, 7 is 2.75, 8 is 2.937, 9 is 3.062 and 10
            ' is 3.187. Change the two together or rows will disagree with each other.
            DovetailWidthOfSlot.Seti(1.687)
            ' Throughout the table the carrier bore is the row's upper shaft bound plus a
            ' clearance set by stave size: 0.75 for sizes 1 to 6, 0.875 for sizes 7 and 8, and 1.0
            ' for sizes 9 and 10. For example, 6.75 + 0.75 = 7.5 here, 12.75 + 0.875 = 13.625, and
            ' 36 + 1.0 = 37. A new or edited row should keep this relation.
            DovetailStaveCarrierInsideDia.Seti(7.5)
            ' Sizes 1 and 2 keep a fixed gap of exactly 0.64 between width across flats and bore
            ' in every one of their rows, for example 8.265 - 7.625 and 8.89 - 8.25. From size 3
            ' on the gap is larger, so a new small-shaft row can be checked against this constant.
            DovetailSizeNoOfStave.SetValue(1)
            ' Twelve slots apply from 6.75 up to 9.125. The count then changes only at the rows
            ' marked below.
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' From here on each block covers a half-open range: above the previous bound and up to and
        ' including its own. A shaft exactly on an eighth therefore takes the smaller row. For
        ' example, 7 gives a bore of 7.75, while 7.01 gives 7.875. Every bound is a whole number
        ' of eighths, which binary floating point holds exactly, so inputs typed as those values
        ' compare equal to the bound.
        If MaxShaftDia.Geti > 6.75 And MaxShaftDia.Geti <= 6.875 Then

            ' The row for shafts above 6.75 up to 6.875 has bore 6.875 + 0.75 = 7.625 and width
            ' across flats 7.625 + 0.64 = 8.265. Each value is 0.125 above the exact-6.75 row, the
            ' normal step between neighbouring rows of the same stave size.
            DovetailWidthAcrossFlats.Seti(8.265)
            DovetailWidthOfSlot.Seti(1.687)
            ' Only a shaft inside this narrow band, such as 6.8, lands here. A shaft of exactly
            ' 6.75 was already handled by the exact-match block and fails the strict lower test of
            ' this one, so no shaft takes two rows.
            DovetailStaveCarrierInsideDia.Seti(7.625)
            DovetailSizeNoOfStave.SetValue(1)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' Because the upper bound is inclusive, a shaft of exactly 7 stays at size 1 with a bore
        ' of 7.75.
        If MaxShaftDia.Geti > 6.875 And MaxShaftDia.Geti <= 7 Then

            ' A shaft of 6.9 is above 6.875 and not above 7, so it gets this row: width across
            ' flats 8.39, the size-1 slot width of 1.687 and bore 7 + 0.75 = 7.75.
            DovetailWidthAcrossFlats.Seti(8.39)
            DovetailWidthOfSlot.Seti(1.687)
            DovetailStaveCarrierInsideDia.Seti(7.75)
            DovetailSizeNoOfStave.SetValue(1)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' Size 2 appears only in this row and the next three, which cover shafts above 7 up to
        ' 7.5. No later row returns to size 2, so a size-2 stave always comes with 12 slots, and
        ' sizes 1 and 2 are the only sizes confined to the 12-slot range.
        If MaxShaftDia.Geti > 7 And MaxShaftDia.Geti <= 7.125 Then

            ' The stave size goes from 1 to 2, so the slot width moves up to 1.812. The bore keeps
            ' its 0.125 step because the clearance is unchanged.
            DovetailWidthAcrossFlats.Seti(8.515)
            ' The step to 1.812 is 1.687 + 0.125. Slot widths rise by exactly 0.125 per size from
            ' size 1 through size 6. From size 6 to 7 they rise by 0.438, from 7 to 8 by 0.187,
            ' and from 8 to 9 and 9 to 10 by 0.125 again. A slot width that breaks this pattern
            ' belongs to the wrong size.
            DovetailWidthOfSlot.Seti(1.812)
            DovetailStaveCarrierInsideDia.Seti(7.875)
            DovetailSizeNoOfStave.SetValue(2)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' A shaft of 7.2 lands here, above 7.125 and at most 7.25. Its bore is 7.25 + 0.75 = 8,
        ' which confirms the bound-plus-clearance rule for size 2, and width across flats is 8 +
        ' 0.64 = 8.64.
        If MaxShaftDia.Geti > 7.125 And MaxShaftDia.Geti <= 7.25 Then

            DovetailWidthAcrossFlats.Seti(8.64)
            DovetailWidthOfSlot.Seti(1.812)
            DovetailStaveCarrierInsideDia.Seti(8)
            DovetailSizeNoOfStave.SetValue(2)
            DovetailNoSlotTotal.SetValue(12)

        End If

        If MaxShaftDia.Geti > 7.25 And MaxShaftDia.Geti <= 7.375 Then

            DovetailWidthAcrossFlats.Seti(8.765)
            DovetailWidthOfSlot.Seti(1.812)
            DovetailStaveCarrierInsideDia.Seti(8.125)
            DovetailSizeNoOfStave.SetValue(2)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' The last size-2 row. A shaft of exactly 7.5 still gets slot width 1.812 and bore 8.25,
        ' because the upper bound is inclusive. Any value above 7.5 fails this test and is taken
        ' by the first size-3 row below.
        If MaxShaftDia.Geti > 7.375 And MaxShaftDia.Geti <= 7.5 Then

            DovetailWidthAcrossFlats.Seti(8.89)
            DovetailWidthOfSlot.Seti(1.812)
            DovetailStaveCarrierInsideDia.Seti(8.25)
            DovetailSizeNoOfStave.SetValue(2)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' A shaft of 7.6 lands in this row because it is above 7.5 and not above 7.625. It gets
        ' size 3, slot width 1.937 and bore 7.625 + 0.75 = 8.375.
        If MaxShaftDia.Geti > 7.5 And MaxShaftDia.Geti <= 7.625 Then

            ' The stave size goes from 2 to 3 and the slot width to 1.937. Width across flats
            ' rises by 0.251 here instead of the usual 0.125.
            DovetailWidthAcrossFlats.Seti(9.141)
            ' From this row the gap between width across flats and bore grows from 0.64 to 0.766
            ' (9.141 - 8.375). The extra 0.126 accounts for the whole of the 0.251 rise beyond the
            ' usual 0.125 step.
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(8.375)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' Shafts above 7.625 up to 7.75 keep size 3. The bore is 7.75 + 0.75 = 8.5 and width
        ' across flats is 8.5 + 0.766 = 9.266, the same gap as the row before.
        If MaxShaftDia.Geti > 7.625 And MaxShaftDia.Geti <= 7.75 Then

            DovetailWidthAcrossFlats.Seti(9.266)
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(8.5)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' The last size-3 row of the 12-slot range. A shaft of 7.875 still gets size 3 and bore
        ' 8.625, while 7.9 moves to size 4 in the next block.
        If MaxShaftDia.Geti > 7.75 And MaxShaftDia.Geti <= 7.875 Then

            DovetailWidthAcrossFlats.Seti(9.391)
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(8.625)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' A shaft of exactly 8 takes this row because the upper bound is inclusive, giving size 4
        ' and bore 8 + 0.75 = 8.75. A shaft of 8.01 fails here and gets bore 8.875 from the next
        ' row.
        If MaxShaftDia.Geti > 7.875 And MaxShaftDia.Geti <= 8 Then

            ' The stave size goes from 3 to 4 and the slot width to 2.062.
            DovetailWidthAcrossFlats.Seti(9.518)
            ' With size 4 the gap to the bore becomes 0.768 (9.518 - 8.75), 0.002 more than for
            ' size 3. It stays at 0.768 through every size-4 and size-5 row up to a shaft of 9,
            ' for example 10.518 - 9.75 in the row ending at 9.
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(8.75)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' Shafts above 8 up to 8.125, such as 8.1, get bore 8.875 = 8.125 + 0.75 and width across
        ' flats 9.643 = 8.875 + 0.768.
        If MaxShaftDia.Geti > 8 And MaxShaftDia.Geti <= 8.125 Then

            DovetailWidthAcrossFlats.Seti(9.643)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(8.875)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(12)

        End If

        If MaxShaftDia.Geti > 8.125 And MaxShaftDia.Geti <= 8.25 Then

            DovetailWidthAcrossFlats.Seti(9.768)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(9)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(12)

        End If

        If MaxShaftDia.Geti > 8.25 And MaxShaftDia.Geti <= 8.375 Then

            DovetailWidthAcrossFlats.Seti(9.893)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(9.125)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' The last size-4 row of the 12-slot range. A shaft of 8.5 gives bore 9.25 and width
        ' across flats 10.018, still 0.768 apart, so a new row here can be derived from that pair.
        If MaxShaftDia.Geti > 8.375 And MaxShaftDia.Geti <= 8.5 Then

            DovetailWidthAcrossFlats.Seti(10.018)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(9.25)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' A shaft of 8.6 lands here, above 8.5 and not above 8.625. It gets size 5, slot width
        ' 2.187 and bore 8.625 + 0.75 = 9.375. The bore keeps its 0.125 step because sizes 4 and 5
        ' share the 0.75 clearance.
        If MaxShaftDia.Geti > 8.5 And MaxShaftDia.Geti <= 8.625 Then

            ' The stave size goes from 4 to 5 and the slot width to 2.187.
            DovetailWidthAcrossFlats.Seti(10.143)
            ' 2.187 is the size-5 slot width. The same value returns wherever size 5 is set later,
            ' in the 14-slot rows from above 10.125 to 10.625 and in the 16-slot rows from above
            ' 11.875 to 12.375.
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(9.375)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(12)

        End If

        If MaxShaftDia.Geti > 8.625 And MaxShaftDia.Geti <= 8.75 Then

            DovetailWidthAcrossFlats.Seti(10.268)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(9.5)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(12)

        End If

        If MaxShaftDia.Geti > 8.75 And MaxShaftDia.Geti <= 8.875 Then

            DovetailWidthAcrossFlats.Seti(10.393)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(9.625)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' A shaft of exactly 9 ends in this row with bore 9.75 and width across flats 10.518,
        ' which are 0.768 apart.
        If MaxShaftDia.Geti > 8.875 And MaxShaftDia.Geti <= 9 Then

            DovetailWidthAcrossFlats.Seti(10.518)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(9.75)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' The last 12-slot row. A shaft of 9.125 still gets 12 slots and size 5, while 9.13 fails
        ' this test and gets 14 slots and size 3 from the next block. The bore still follows 9.125
        ' + 0.75 = 9.875.
        If MaxShaftDia.Geti > 9 And MaxShaftDia.Geti <= 9.125 Then

            ' 10.645 is 0.127 above the previous row's 10.518 rather than 0.125. That widens the
            ' gap to the bore to 0.77 (10.645 - 9.875), the gap the first 14-slot rows keep.
            DovetailWidthAcrossFlats.Seti(10.645)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(9.875)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(12)

        End If

        ' Neither slot count nor stave size alone orders the rows by shaft. A shaft of 9.2 gets a
        ' smaller stave (size 3) than a shaft of 9.1 (size 5), because the extra slots are
        ' narrower. Any code that assumes the size grows with the shaft would be wrong here.
        If MaxShaftDia.Geti > 9.125 And MaxShaftDia.Geti <= 9.25 Then

            ' The slot count rises from 12 to 14 and the stave size drops from 5 to 3, with the
            ' slot width back at 1.937. The bore and width across flats keep their normal 0.125
            ' step, since sizes 3 and 5 share the 0.75 clearance.
            DovetailWidthAcrossFlats.Seti(10.77)
            DovetailWidthOfSlot.Seti(1.937)
            ' The bore is 9.25 + 0.75 = 10, so crossing into 14 slots leaves the
            ' bound-plus-clearance rule intact. The gap to width across flats stays 0.77 (10.77 -
            ' 10).
            DovetailStaveCarrierInsideDia.Seti(10)
            DovetailSizeNoOfStave.SetValue(3)
            ' 14 and 16 are the only slot counts used in two separate ranges. 14 slots hold from
            ' here up to a shaft of 11.25 and again from above 12.625 to 14.625. 16 slots hold
            ' from above 11.25 to 12.625 and again from above 14.625 to 17.5.
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 9.25 And MaxShaftDia.Geti <= 9.375 Then

            DovetailWidthAcrossFlats.Seti(10.895)
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(10.125)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 9.375 And MaxShaftDia.Geti <= 9.5 Then

            DovetailWidthAcrossFlats.Seti(11.02)
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(10.25)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' The last size-3 row, at 9.625: bore 9.625 + 0.75 = 10.375 and width across flats 10.375
        ' + 0.77 = 11.145.
        If MaxShaftDia.Geti > 9.5 And MaxShaftDia.Geti <= 9.625 Then

            DovetailWidthAcrossFlats.Seti(11.145)
            DovetailWidthOfSlot.Seti(1.937)
            DovetailStaveCarrierInsideDia.Seti(10.375)
            DovetailSizeNoOfStave.SetValue(3)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 9.7 gets size 4 here, with slot width 2.062 and bore 9.75 + 0.75 = 10.5. The
        ' width-across-flats gap stays at 0.77 (11.27 - 10.5) even though the size changes.
        If MaxShaftDia.Geti > 9.625 And MaxShaftDia.Geti <= 9.75 Then

            ' The stave size goes from 3 to 4 within the 14-slot range.
            DovetailWidthAcrossFlats.Seti(11.27)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(10.5)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 9.75 And MaxShaftDia.Geti <= 9.875 Then

            DovetailWidthAcrossFlats.Seti(11.395)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(10.625)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of exactly 10 takes this row: bore 10.75 and width across flats 11.521, a gap of
        ' 0.771. Rows ending on a whole inch are where the gap tends to gain a thousandth.
        If MaxShaftDia.Geti > 9.875 And MaxShaftDia.Geti <= 10 Then

            DovetailWidthAcrossFlats.Seti(11.521)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(10.75)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 10 And MaxShaftDia.Geti <= 10.125 Then

            DovetailWidthAcrossFlats.Seti(11.64)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(10.875)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 10.2 lands here: size 5, slot width 2.187, bore 11 = 10.25 + 0.75, and width
        ' across flats 11.771 = 11 + 0.771.
        If MaxShaftDia.Geti > 10.125 And MaxShaftDia.Geti <= 10.25 Then

            ' The stave size goes from 4 to 5 within the 14-slot range.
            DovetailWidthAcrossFlats.Seti(11.771)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(11)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 10.25 And MaxShaftDia.Geti <= 10.375 Then

            DovetailWidthAcrossFlats.Seti(11.896)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(11.125)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 10.375 And MaxShaftDia.Geti <= 10.5 Then

            DovetailWidthAcrossFlats.Seti(12.021)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(11.25)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' The last size-5 row of the first 14-slot range, ending at 10.625 with bore 11.375 and
        ' width across flats 12.146.
        If MaxShaftDia.Geti > 10.5 And MaxShaftDia.Geti <= 10.625 Then

            DovetailWidthAcrossFlats.Seti(12.146)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(11.375)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 10.7 gets size 6 here. The bore 11.5 is 10.75 + 0.75, because size 6 still
        ' uses the 0.75 clearance, and the gap to width across flats stays 0.771.
        If MaxShaftDia.Geti > 10.625 And MaxShaftDia.Geti <= 10.75 Then

            ' The stave size goes from 5 to 6 and the slot width to 2.312.
            DovetailWidthAcrossFlats.Seti(12.271)
            ' 2.312 is the size-6 slot width, the widest of the sizes that use the 0.75 clearance.
            ' Size 6 appears only in this 14-slot stretch and in the 16-slot rows from above
            ' 12.375 to 12.625.
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(11.5)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 10.75 And MaxShaftDia.Geti <= 10.875 Then

            DovetailWidthAcrossFlats.Seti(12.396)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(11.625)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of exactly 11 stays in this row: bore 11.75 and width across flats 12.522, a gap
        ' of 0.772.
        If MaxShaftDia.Geti > 10.875 And MaxShaftDia.Geti <= 11 Then

            DovetailWidthAcrossFlats.Seti(12.522)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(11.75)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 11 And MaxShaftDia.Geti <= 11.125 Then

            DovetailWidthAcrossFlats.Seti(12.647)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(11.875)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' The last 14-slot row before the count first changes to 16. A shaft of 11.25 gets size 6
        ' and bore 12, while 11.26 gets 16 slots and size 4.
        If MaxShaftDia.Geti > 11.125 And MaxShaftDia.Geti <= 11.25 Then

            DovetailWidthAcrossFlats.Seti(12.772)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(12)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 11.3 is above 11.25 and not above 11.375, so it gets 16 slots, size 4, slot
        ' width 2.062 and bore 11.375 + 0.75 = 12.125.
        If MaxShaftDia.Geti > 11.25 And MaxShaftDia.Geti <= 11.375 Then

            ' The slot count rises from 14 to 16 and the stave size drops from 6 to 4. The bore
            ' continues its 0.125 step to 12.125, since sizes 4 and 6 share the same clearance.
            DovetailWidthAcrossFlats.Seti(12.897)
            ' Slot width drops back to 2.062 because the stave size, not the slot count, sets it.
            ' The size-4 value is the same here as in the 12-slot and 14-slot rows.
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(12.125)
            DovetailSizeNoOfStave.SetValue(4)
            ' Sixteen slots hold from this row up to a shaft of 12.625. The count then falls back
            ' to 14 for the first size-7 rows.
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 11.375 And MaxShaftDia.Geti <= 11.5 Then

            DovetailWidthAcrossFlats.Seti(13.022)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(12.25)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 11.5 And MaxShaftDia.Geti <= 11.625 Then

            DovetailWidthAcrossFlats.Seti(13.147)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(12.375)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 11.7 lands here with size 4 and bore 11.75 + 0.75 = 12.5. Width across flats
        ' 13.272 is 0.772 above that.
        If MaxShaftDia.Geti > 11.625 And MaxShaftDia.Geti <= 11.75 Then

            DovetailWidthAcrossFlats.Seti(13.272)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(12.5)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 11.75 And MaxShaftDia.Geti <= 11.875 Then

            DovetailWidthAcrossFlats.Seti(13.397)
            DovetailWidthOfSlot.Seti(2.062)
            DovetailStaveCarrierInsideDia.Seti(12.625)
            DovetailSizeNoOfStave.SetValue(4)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of exactly 12 takes this row with size 5 and bore 12.75. The width-across-flats
        ' gap becomes 0.773 (13.523 - 12.75), since 13.523 is 0.126 above the previous row.
        If MaxShaftDia.Geti > 11.875 And MaxShaftDia.Geti <= 12 Then

            ' The stave size goes from 4 to 5 within the 16-slot range.
            DovetailWidthAcrossFlats.Seti(13.523)
            ' Slot width 2.187 is the size-5 value, the same as in the 12-slot and first 14-slot
            ' rows.
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(12.75)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 12 And MaxShaftDia.Geti <= 12.125 Then

            DovetailWidthAcrossFlats.Seti(13.648)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(12.875)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 12.125 And MaxShaftDia.Geti <= 12.25 Then

            DovetailWidthAcrossFlats.Seti(13.773)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(13)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 12.25 And MaxShaftDia.Geti <= 12.375 Then

            DovetailWidthAcrossFlats.Seti(13.898)
            DovetailWidthOfSlot.Seti(2.187)
            DovetailStaveCarrierInsideDia.Seti(13.125)
            DovetailSizeNoOfStave.SetValue(5)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 12.45 lands here with size 6 and bore 12.5 + 0.75 = 13.25. Width across flats
        ' is 14.023, still 0.773 above the bore.
        If MaxShaftDia.Geti > 12.375 And MaxShaftDia.Geti <= 12.5 Then

            ' The stave size goes from 5 to 6, the last size using the 0.75 clearance.
            DovetailWidthAcrossFlats.Seti(14.023)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(13.25)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' The last 16-slot row of this range and the last row with the 0.75 clearance. 12.625 +
        ' 0.75 = 13.375, and the next row's bore jumps to 13.625.
        If MaxShaftDia.Geti > 12.5 And MaxShaftDia.Geti <= 12.625 Then

            DovetailWidthAcrossFlats.Seti(14.148)
            DovetailWidthOfSlot.Seti(2.312)
            DovetailStaveCarrierInsideDia.Seti(13.375)
            DovetailSizeNoOfStave.SetValue(6)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 12.7 lands here. The slot count falls to 14 while the stave grows to size 7,
        ' and the bore is 12.75 + 0.875 = 13.625. Above this row the 0.75 clearance is never used
        ' again.
        If MaxShaftDia.Geti > 12.625 And MaxShaftDia.Geti <= 12.75 Then

            ' This is the one place where the slot count falls, from 16 back to 14, while the
            ' stave size rises from 6 to 7. The slot width jumps from 2.312 to 2.75. The bore
            ' rises by 0.25, from 13.375 to 13.625, because the clearance goes from 0.75 to 0.875.
            ' Width across flats rises by 0.373, from 14.148 to 14.521.
            DovetailWidthAcrossFlats.Seti(14.521)
            ' 2.75 is the size-7 slot width. It returns only in the later 16-slot rows from above
            ' 14.625 to 15.5, the other place size 7 is used.
            DovetailWidthOfSlot.Seti(2.75)
            ' The bore of 13.625 keeps the bound-plus-clearance rule with the new 0.875 clearance.
            ' The gap to width across flats becomes 0.896 (14.521 - 13.625), up from 0.773.
            DovetailStaveCarrierInsideDia.Seti(13.625)
            DovetailSizeNoOfStave.SetValue(7)
            ' Fourteen slots apply again from here up to a shaft of 14.625, the second of the two
            ' 14-slot ranges.
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 12.75 And MaxShaftDia.Geti <= 12.875 Then

            DovetailWidthAcrossFlats.Seti(14.646)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(13.75)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of exactly 13 takes this row: bore 13.875, width across flats 14.772 and a gap
        ' of 0.897. The width rises by 0.126 from the previous row.
        If MaxShaftDia.Geti > 12.875 And MaxShaftDia.Geti <= 13 Then

            DovetailWidthAcrossFlats.Seti(14.772)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(13.875)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 13 And MaxShaftDia.Geti <= 13.125 Then

            DovetailWidthAcrossFlats.Seti(14.897)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(14)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 13.125 And MaxShaftDia.Geti <= 13.25 Then

            DovetailWidthAcrossFlats.Seti(15.022)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(14.125)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 13.25 And MaxShaftDia.Geti <= 13.375 Then

            DovetailWidthAcrossFlats.Seti(15.147)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(14.25)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 13.4 gets size 8: bore 13.5 + 0.875 = 14.375 and width across flats 15.272,
        ' still 0.897 above the bore.
        If MaxShaftDia.Geti > 13.375 And MaxShaftDia.Geti <= 13.5 Then

            ' The stave size goes from 7 to 8 and the slot width to 2.937. Both sizes use the
            ' 0.875 clearance, so the bore steps by only 0.125.
            DovetailWidthAcrossFlats.Seti(15.272)
            ' 2.937, the size-8 slot width, is 0.187 above the size-7 value of 2.75. Size 8
            ' appears in every range from 14 slots up to 24 slots.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(14.375)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 13.5 And MaxShaftDia.Geti <= 13.625 Then

            DovetailWidthAcrossFlats.Seti(15.397)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(14.5)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 13.625 And MaxShaftDia.Geti <= 13.75 Then

            DovetailWidthAcrossFlats.Seti(15.522)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(14.625)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' The last size-8 row of this range: 13.875 + 0.875 = 14.75. A shaft of 13.9 moves on to
        ' size 9 and the 1.0 clearance.
        If MaxShaftDia.Geti > 13.75 And MaxShaftDia.Geti <= 13.875 Then

            DovetailWidthAcrossFlats.Seti(15.647)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(14.75)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of exactly 14 takes this row. The 1.0 clearance starts here, giving bore 14 + 1
        ' = 15, and every later row uses 1.0 except the size-7 and size-8 rows.
        If MaxShaftDia.Geti > 13.875 And MaxShaftDia.Geti <= 14 Then

            ' The stave size goes from 8 to 9 and the clearance from 0.875 to 1.0. The bore
            ' therefore jumps by 0.25, from 14.75 to 15, and width across flats by 0.374, from
            ' 15.647 to 16.021.
            DovetailWidthAcrossFlats.Seti(16.021)
            ' 3.062 is the size-9 slot width, 0.125 above size 8's 2.937. Size 9 appears in every
            ' range from 14 slots up to the final 32-slot rows.
            DovetailWidthOfSlot.Seti(3.062)
            ' From this row the gap between width across flats and bore is 1.021 (16.021 - 15). It
            ' grows slowly with diameter in later size-9 and size-10 rows and reaches 1.064 at the
            ' last row (38.064 - 37).
            DovetailStaveCarrierInsideDia.Seti(15)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 14 And MaxShaftDia.Geti <= 14.125 Then

            DovetailWidthAcrossFlats.Seti(16.146)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(15.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 14.125 And MaxShaftDia.Geti <= 14.25 Then

            DovetailWidthAcrossFlats.Seti(16.271)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(15.25)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 14.3 gets size 10, the largest stave, with bore 14.375 + 1 = 15.375. Size 10
        ' never appears with the 12-slot count or in the final 32-slot rows.
        If MaxShaftDia.Geti > 14.25 And MaxShaftDia.Geti <= 14.375 Then

            ' The stave size goes from 9 to 10 and the slot width to 3.187. The clearance stays at
            ' 1.0.
            DovetailWidthAcrossFlats.Seti(16.396)
            ' 3.187, the size-10 slot width, is the widest slot in the table.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(15.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(14)

        End If

        If MaxShaftDia.Geti > 14.375 And MaxShaftDia.Geti <= 14.5 Then

            DovetailWidthAcrossFlats.Seti(16.521)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(15.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' The last row of the second 14-slot range. A shaft of 14.625 gives bore 15.625, size 10
        ' and 14 slots.
        If MaxShaftDia.Geti > 14.5 And MaxShaftDia.Geti <= 14.625 Then

            DovetailWidthAcrossFlats.Seti(16.646)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(15.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(14)

        End If

        ' A shaft of 14.7 gets a bore of 15.625, the same as a shaft of 14.6 in the previous row.
        ' Two shafts an eighth apart can therefore map to the same bore, so the bore cannot be
        ' used to recover the shaft row.
        If MaxShaftDia.Geti > 14.625 And MaxShaftDia.Geti <= 14.75 Then

            ' The slot count rises from 14 to 16 and the stave size drops from 10 to 7. The bore
            ' repeats the previous row's 15.625 instead of stepping up, because the clearance
            ' falls from 1.0 to 0.875. Width across flats falls from 16.646 to 16.523. The outputs
            ' are therefore not monotonic in shaft diameter, and values must never be interpolated
            ' between rows.
            DovetailWidthAcrossFlats.Seti(16.523)
            ' Slot width returns to the size-7 value of 2.75, last used in the rows ending at
            ' 13.375.
            DovetailWidthOfSlot.Seti(2.75)
            ' The bore 15.625 = 14.75 + 0.875, so the repeated bore still follows the
            ' bound-plus-clearance rule for the new stave size.
            DovetailStaveCarrierInsideDia.Seti(15.625)
            DovetailSizeNoOfStave.SetValue(7)
            ' Sixteen slots apply from here up to a shaft of 17.5, the second 16-slot range.
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 14.75 And MaxShaftDia.Geti <= 14.875 Then

            DovetailWidthAcrossFlats.Seti(16.648)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(15.75)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 14.875 And MaxShaftDia.Geti <= 15 Then

            DovetailWidthAcrossFlats.Seti(16.774)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(15.875)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 15.1 lands here: size 7, bore 15.125 + 0.875 = 16 and width across flats
        ' 16.899, a gap of 0.899.
        If MaxShaftDia.Geti > 15 And MaxShaftDia.Geti <= 15.125 Then

            DovetailWidthAcrossFlats.Seti(16.899)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(16)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 15.125 And MaxShaftDia.Geti <= 15.25 Then

            DovetailWidthAcrossFlats.Seti(17.024)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(16.125)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 15.25 And MaxShaftDia.Geti <= 15.375 Then

            DovetailWidthAcrossFlats.Seti(17.149)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(16.25)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 15.375 And MaxShaftDia.Geti <= 15.5 Then

            DovetailWidthAcrossFlats.Seti(17.274)
            DovetailWidthOfSlot.Seti(2.75)
            DovetailStaveCarrierInsideDia.Seti(16.375)
            DovetailSizeNoOfStave.SetValue(7)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 15.6 moves to size 8 while keeping 16 slots. The bore 16.5 = 15.625 + 0.875,
        ' and width across flats 17.399 keeps the 0.899 gap.
        If MaxShaftDia.Geti > 15.5 And MaxShaftDia.Geti <= 15.625 Then

            ' The stave size goes from 7 to 8 within the 16-slot range.
            DovetailWidthAcrossFlats.Seti(17.399)
            ' Slot width 2.937 for size 8, as in the 14-slot size-8 rows.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(16.5)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 15.625 And MaxShaftDia.Geti <= 15.75 Then

            DovetailWidthAcrossFlats.Seti(17.524)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(16.625)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 15.75 And MaxShaftDia.Geti <= 15.875 Then

            DovetailWidthAcrossFlats.Seti(17.649)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(16.75)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of exactly 16 takes this row. Width across flats 17.776 is 0.127 above the
        ' previous row's 17.649, lifting the gap to the bore to 0.901 (17.776 - 16.875).
        If MaxShaftDia.Geti > 15.875 And MaxShaftDia.Geti <= 16 Then

            DovetailWidthAcrossFlats.Seti(17.776)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(16.875)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 16 And MaxShaftDia.Geti <= 16.125 Then

            DovetailWidthAcrossFlats.Seti(17.901)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(17)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' The last size-8 row of this range: 16.25 + 0.875 = 17.125.
        If MaxShaftDia.Geti > 16.125 And MaxShaftDia.Geti <= 16.25 Then

            DovetailWidthAcrossFlats.Seti(18.026)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(17.125)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 16.3 gets size 9 and the 1.0 clearance, so the bore is 16.375 + 1 = 17.375.
        If MaxShaftDia.Geti > 16.25 And MaxShaftDia.Geti <= 16.375 Then

            ' The stave size goes from 8 to 9, so the bore jumps by 0.25, from 17.125 to 17.375,
            ' and width across flats by 0.373.
            DovetailWidthAcrossFlats.Seti(18.399)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(17.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 16.375 And MaxShaftDia.Geti <= 16.5 Then

            DovetailWidthAcrossFlats.Seti(18.524)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(17.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 16.5 And MaxShaftDia.Geti <= 16.625 Then

            DovetailWidthAcrossFlats.Seti(18.649)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(17.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 16.7 gets size 10: bore 16.75 + 1 = 17.75, slot width 3.187 and width across
        ' flats 18.774.
        If MaxShaftDia.Geti > 16.625 And MaxShaftDia.Geti <= 16.75 Then

            ' The stave size goes from 9 to 10 within the 16-slot range.
            DovetailWidthAcrossFlats.Seti(18.774)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(17.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 16.75 And MaxShaftDia.Geti <= 16.875 Then

            DovetailWidthAcrossFlats.Seti(18.899)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(17.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of exactly 17 takes this row: bore 18 and width across flats 19.027, which is
        ' 0.128 above the previous row's 18.899.
        If MaxShaftDia.Geti > 16.875 And MaxShaftDia.Geti <= 17 Then

            DovetailWidthAcrossFlats.Seti(19.027)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(18)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 17 And MaxShaftDia.Geti <= 17.125 Then

            DovetailWidthAcrossFlats.Seti(19.152)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(18.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 17.125 And MaxShaftDia.Geti <= 17.25 Then

            DovetailWidthAcrossFlats.Seti(19.277)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(18.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        If MaxShaftDia.Geti > 17.25 And MaxShaftDia.Geti <= 17.375 Then

            DovetailWidthAcrossFlats.Seti(19.402)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(18.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' The last 16-slot row. A shaft of 17.5 gets size 10 and bore 17.5 + 1 = 18.5.
        If MaxShaftDia.Geti > 17.375 And MaxShaftDia.Geti <= 17.5 Then

            DovetailWidthAcrossFlats.Seti(19.527)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(18.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(16)

        End If

        ' A shaft of 17.6 gets 18 slots and size 8. Its bore of 18.5 matches that of a shaft of
        ' 17.5 in the previous row, because 17.625 + 0.875 and 17.5 + 1 give the same result.
        If MaxShaftDia.Geti > 17.5 And MaxShaftDia.Geti <= 17.625 Then

            ' The slot count goes from 16 to 18 and the stave size from 10 to 8. The bore stays at
            ' 18.5, as in the row above, since the clearance drops from 1.0 to 0.875. Width across
            ' flats falls from 19.527 to 19.404.
            DovetailWidthAcrossFlats.Seti(19.404)
            ' Slot width 2.937 for size 8, down from the size-10 value of 3.187.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(18.5)
            DovetailSizeNoOfStave.SetValue(8)
            ' Eighteen slots apply from here up to a shaft of 19.875.
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 17.625 And MaxShaftDia.Geti <= 17.75 Then

            DovetailWidthAcrossFlats.Seti(19.529)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(18.625)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 17.75 And MaxShaftDia.Geti <= 17.875 Then

            DovetailWidthAcrossFlats.Seti(19.654)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(18.75)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' A shaft of exactly 18 gets bore 18 + 0.875 = 18.875 and width across flats 19.78, which
        ' is 0.126 above the previous row.
        If MaxShaftDia.Geti > 17.875 And MaxShaftDia.Geti <= 18 Then

            DovetailWidthAcrossFlats.Seti(19.78)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(18.875)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 18 And MaxShaftDia.Geti <= 18.125 Then

            DovetailWidthAcrossFlats.Seti(19.905)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(19)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 18.125 And MaxShaftDia.Geti <= 18.25 Then

            DovetailWidthAcrossFlats.Seti(20.03)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(19.125)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 18.25 And MaxShaftDia.Geti <= 18.375 Then

            DovetailWidthAcrossFlats.Seti(20.155)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(19.25)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' The last size-8 row of the 18-slot range, ending at 18.5 with bore 19.375.
        If MaxShaftDia.Geti > 18.375 And MaxShaftDia.Geti <= 18.5 Then

            DovetailWidthAcrossFlats.Seti(20.28)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(19.375)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' A shaft of 18.55 gets size 9: bore 18.625 + 1 = 19.625.
        If MaxShaftDia.Geti > 18.5 And MaxShaftDia.Geti <= 18.625 Then

            ' The stave size goes from 8 to 9, so the bore jumps by 0.25, from 19.375 to 19.625,
            ' and width across flats by 0.373.
            DovetailWidthAcrossFlats.Seti(20.653)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(19.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 18.625 And MaxShaftDia.Geti <= 18.75 Then

            DovetailWidthAcrossFlats.Seti(20.778)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(19.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 18.75 And MaxShaftDia.Geti <= 18.875 Then

            DovetailWidthAcrossFlats.Seti(20.903)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(19.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' A shaft of exactly 19 takes this size-9 row. Anything above it takes size 10.
        If MaxShaftDia.Geti > 18.875 And MaxShaftDia.Geti <= 19 Then

            ' Width across flats rises by 0.128 into this row (20.903 to 21.031) rather than
            ' 0.125, so the gap to the bore of 20 becomes 1.031.
            DovetailWidthAcrossFlats.Seti(21.031)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(20)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' A shaft of 19.1 gets size 10 with bore 19.125 + 1 = 20.125.
        If MaxShaftDia.Geti > 19 And MaxShaftDia.Geti <= 19.125 Then

            ' The stave size goes from 9 to 10 within the 18-slot range.
            DovetailWidthAcrossFlats.Seti(21.156)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 19.125 And MaxShaftDia.Geti <= 19.25 Then

            DovetailWidthAcrossFlats.Seti(21.281)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 19.25 And MaxShaftDia.Geti <= 19.375 Then

            DovetailWidthAcrossFlats.Seti(21.406)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 19.375 And MaxShaftDia.Geti <= 19.5 Then

            DovetailWidthAcrossFlats.Seti(21.531)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 19.5 And MaxShaftDia.Geti <= 19.625 Then

            DovetailWidthAcrossFlats.Seti(21.656)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        If MaxShaftDia.Geti > 19.625 And MaxShaftDia.Geti <= 19.75 Then

            DovetailWidthAcrossFlats.Seti(21.781)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' The last 18-slot row: 19.875 + 1 = 20.875.
        If MaxShaftDia.Geti > 19.75 And MaxShaftDia.Geti <= 19.875 Then

            DovetailWidthAcrossFlats.Seti(21.906)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(20.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(18)

        End If

        ' A shaft of exactly 20 takes this row: 20 slots, size 8 and bore 20 + 0.875 = 20.875,
        ' equal to the bore of the previous row.
        If MaxShaftDia.Geti > 19.875 And MaxShaftDia.Geti <= 20 Then

            ' The slot count goes from 18 to 20 and the stave size from 10 to 8. The bore repeats
            ' 20.875 and width across flats falls from 21.906 to 21.784, so a larger shaft gets a
            ' smaller across-flats value here.
            DovetailWidthAcrossFlats.Seti(21.784)
            ' Slot width drops from the size-10 value of 3.187 to the size-8 value of 2.937.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(20.875)
            DovetailSizeNoOfStave.SetValue(8)
            ' Twenty slots apply from here up to a shaft of 22.375.
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20 And MaxShaftDia.Geti <= 20.125 Then

            DovetailWidthAcrossFlats.Seti(21.909)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(21)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.125 And MaxShaftDia.Geti <= 20.25 Then

            DovetailWidthAcrossFlats.Seti(22.034)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(21.125)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.25 And MaxShaftDia.Geti <= 20.375 Then

            DovetailWidthAcrossFlats.Seti(22.159)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(21.25)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.375 And MaxShaftDia.Geti <= 20.5 Then

            DovetailWidthAcrossFlats.Seti(22.284)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(21.375)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(20)

        End If

        ' A shaft of 20.6 gets size 9: bore 20.625 + 1 = 21.625.
        If MaxShaftDia.Geti > 20.5 And MaxShaftDia.Geti <= 20.625 Then

            ' The stave size goes from 8 to 9, so the bore jumps by 0.25, from 21.375 to 21.625,
            ' and width across flats by 0.373.
            DovetailWidthAcrossFlats.Seti(22.657)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(21.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.625 And MaxShaftDia.Geti <= 20.75 Then

            DovetailWidthAcrossFlats.Seti(22.782)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(21.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.75 And MaxShaftDia.Geti <= 20.875 Then

            DovetailWidthAcrossFlats.Seti(22.907)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(21.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 20.875 And MaxShaftDia.Geti <= 21 Then

            DovetailWidthAcrossFlats.Seti(23.032)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(22)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21 And MaxShaftDia.Geti <= 21.125 Then

            ' 23.16 is 0.128 above the previous row's 23.032, and the gap to the bore becomes
            ' 1.035 (23.16 - 22.125).
            DovetailWidthAcrossFlats.Seti(23.16)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(22.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.125 And MaxShaftDia.Geti <= 21.25 Then

            DovetailWidthAcrossFlats.Seti(23.285)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(22.25)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.25 And MaxShaftDia.Geti <= 21.375 Then

            DovetailWidthAcrossFlats.Seti(23.41)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(22.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(20)

        End If

        ' A shaft of 21.4 gets size 10: bore 21.5 + 1 = 22.5 and width across flats 23.535.
        If MaxShaftDia.Geti > 21.375 And MaxShaftDia.Geti <= 21.5 Then

            ' The stave size goes from 9 to 10 within the 20-slot range.
            DovetailWidthAcrossFlats.Seti(23.535)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(22.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.5 And MaxShaftDia.Geti <= 21.625 Then

            DovetailWidthAcrossFlats.Seti(23.66)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(22.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.625 And MaxShaftDia.Geti <= 21.75 Then

            DovetailWidthAcrossFlats.Seti(23.785)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(22.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.75 And MaxShaftDia.Geti <= 21.875 Then

            DovetailWidthAcrossFlats.Seti(23.91)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(22.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 21.875 And MaxShaftDia.Geti <= 22 Then

            DovetailWidthAcrossFlats.Seti(24.036)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(23)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 22 And MaxShaftDia.Geti <= 22.125 Then

            DovetailWidthAcrossFlats.Seti(24.161)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(23.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        If MaxShaftDia.Geti > 22.125 And MaxShaftDia.Geti <= 22.25 Then

            DovetailWidthAcrossFlats.Seti(24.286)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(23.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        ' The last 20-slot row. A shaft of 22.375 gives bore 23.375.
        If MaxShaftDia.Geti > 22.25 And MaxShaftDia.Geti <= 22.375 Then

            DovetailWidthAcrossFlats.Seti(24.411)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(23.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(20)

        End If

        ' A shaft of 22.4 gets 22 slots and size 8. Its bore 22.5 + 0.875 = 23.375 is the same as
        ' the previous row's.
        If MaxShaftDia.Geti > 22.375 And MaxShaftDia.Geti <= 22.5 Then

            ' The slot count goes from 20 to 22 and the stave size from 10 to 8. The bore repeats
            ' 23.375 and width across flats falls from 24.411 to 24.289.
            DovetailWidthAcrossFlats.Seti(24.289)
            ' Slot width 2.937 for size 8.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(23.375)
            DovetailSizeNoOfStave.SetValue(8)
            ' Twenty-two slots apply from here up to a shaft of 24.75.
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 22.5 And MaxShaftDia.Geti <= 22.625 Then

            DovetailWidthAcrossFlats.Seti(24.413)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(23.5)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 22.625 And MaxShaftDia.Geti <= 22.75 Then

            DovetailWidthAcrossFlats.Seti(24.538)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(23.625)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 22.75 And MaxShaftDia.Geti <= 22.875 Then

            DovetailWidthAcrossFlats.Seti(24.663)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(23.75)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 22.875 And MaxShaftDia.Geti <= 23 Then

            DovetailWidthAcrossFlats.Seti(24.791)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(23.875)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23 And MaxShaftDia.Geti <= 23.125 Then

            DovetailWidthAcrossFlats.Seti(24.916)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(24)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23.125 And MaxShaftDia.Geti <= 23.25 Then

            DovetailWidthAcrossFlats.Seti(25.041)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(24.125)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(22)

        End If

        ' A shaft of 23.3 gets size 9: bore 23.375 + 1 = 24.375.
        If MaxShaftDia.Geti > 23.25 And MaxShaftDia.Geti <= 23.375 Then

            ' The stave size goes from 8 to 9, so the bore jumps by 0.25, from 24.125 to 24.375,
            ' and width across flats by 0.373.
            DovetailWidthAcrossFlats.Seti(25.414)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(24.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23.375 And MaxShaftDia.Geti <= 23.5 Then

            DovetailWidthAcrossFlats.Seti(25.539)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(24.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23.5 And MaxShaftDia.Geti <= 23.625 Then

            DovetailWidthAcrossFlats.Seti(25.664)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(24.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23.625 And MaxShaftDia.Geti <= 23.75 Then

            DovetailWidthAcrossFlats.Seti(25.789)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(24.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 23.75 And MaxShaftDia.Geti <= 23.875 Then

            DovetailWidthAcrossFlats.Seti(25.914)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(24.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(22)

        End If

        ' A shaft of exactly 24 takes this row: size 10, bore 25 and width across flats 26.04, a
        ' gap of 1.04.
        If MaxShaftDia.Geti > 23.875 And MaxShaftDia.Geti <= 24 Then

            ' The stave size goes from 9 to 10 within the 22-slot range.
            DovetailWidthAcrossFlats.Seti(26.04)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 24 And MaxShaftDia.Geti <= 24.125 Then

            DovetailWidthAcrossFlats.Seti(26.165)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 24.125 And MaxShaftDia.Geti <= 24.25 Then

            DovetailWidthAcrossFlats.Seti(26.29)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 24.25 And MaxShaftDia.Geti <= 24.375 Then

            DovetailWidthAcrossFlats.Seti(26.415)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 24.375 And MaxShaftDia.Geti <= 24.5 Then

            DovetailWidthAcrossFlats.Seti(26.54)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        If MaxShaftDia.Geti > 24.5 And MaxShaftDia.Geti <= 24.625 Then

            DovetailWidthAcrossFlats.Seti(26.665)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        ' The last 22-slot row: 24.75 + 1 = 25.75.
        If MaxShaftDia.Geti > 24.625 And MaxShaftDia.Geti <= 24.75 Then

            DovetailWidthAcrossFlats.Seti(26.79)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(25.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(22)

        End If

        ' A shaft of 24.8 gets 24 slots and size 8. Its bore 24.875 + 0.875 = 25.75 repeats the
        ' previous row's bore.
        If MaxShaftDia.Geti > 24.75 And MaxShaftDia.Geti <= 24.875 Then

            ' The slot count goes from 22 to 24 and the stave size from 10 to 8. The bore repeats
            ' 25.75 and width across flats falls from 26.79 to 26.667.
            DovetailWidthAcrossFlats.Seti(26.667)
            ' Slot width 2.937 for size 8. This is the last range in which size 8 appears.
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(25.75)
            DovetailSizeNoOfStave.SetValue(8)
            ' Twenty-four slots apply from here up to a shaft of 27.625.
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' Width across flats rises by 0.128 into this row (26.667 to 26.795). The bore rises by
        ' the usual 0.125 to 25.875.
        If MaxShaftDia.Geti > 24.875 And MaxShaftDia.Geti <= 25 Then

            DovetailWidthAcrossFlats.Seti(26.795)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(25.875)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25 And MaxShaftDia.Geti <= 25.125 Then

            DovetailWidthAcrossFlats.Seti(26.92)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(26)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.125 And MaxShaftDia.Geti <= 25.25 Then

            DovetailWidthAcrossFlats.Seti(27.045)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(26.125)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.25 And MaxShaftDia.Geti <= 25.375 Then

            DovetailWidthAcrossFlats.Seti(27.17)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(26.25)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.375 And MaxShaftDia.Geti <= 25.5 Then

            DovetailWidthAcrossFlats.Seti(27.295)
            DovetailWidthOfSlot.Seti(2.937)
            DovetailStaveCarrierInsideDia.Seti(26.375)
            DovetailSizeNoOfStave.SetValue(8)
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' A shaft of 25.55 gets size 9: bore 25.625 + 1 = 26.625.
        If MaxShaftDia.Geti > 25.5 And MaxShaftDia.Geti <= 25.625 Then

            ' The stave size goes from 8 to 9, so the bore jumps by 0.25, from 26.375 to 26.625,
            ' and width across flats by 0.373.
            DovetailWidthAcrossFlats.Seti(27.668)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(26.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.625 And MaxShaftDia.Geti <= 25.75 Then

            DovetailWidthAcrossFlats.Seti(27.793)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(26.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.75 And MaxShaftDia.Geti <= 25.875 Then

            DovetailWidthAcrossFlats.Seti(27.918)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(26.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 25.875 And MaxShaftDia.Geti <= 26 Then

            DovetailWidthAcrossFlats.Seti(28.044)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(27)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26 And MaxShaftDia.Geti <= 26.125 Then

            DovetailWidthAcrossFlats.Seti(28.169)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(27.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' A shaft of 26.2 gets size 10: bore 26.25 + 1 = 27.25.
        If MaxShaftDia.Geti > 26.125 And MaxShaftDia.Geti <= 26.25 Then

            ' The stave size goes from 9 to 10 within the 24-slot range.
            DovetailWidthAcrossFlats.Seti(28.294)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26.25 And MaxShaftDia.Geti <= 26.375 Then

            DovetailWidthAcrossFlats.Seti(28.419)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26.375 And MaxShaftDia.Geti <= 26.5 Then

            DovetailWidthAcrossFlats.Seti(28.544)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26.5 And MaxShaftDia.Geti <= 26.625 Then

            DovetailWidthAcrossFlats.Seti(28.669)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26.625 And MaxShaftDia.Geti <= 26.75 Then

            DovetailWidthAcrossFlats.Seti(28.794)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 26.75 And MaxShaftDia.Geti <= 26.875 Then

            DovetailWidthAcrossFlats.Seti(28.919)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(27.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' A shaft of exactly 27 takes this row: bore 28 and width across flats 29.047, which is
        ' 0.128 above the previous row.
        If MaxShaftDia.Geti > 26.875 And MaxShaftDia.Geti <= 27 Then

            DovetailWidthAcrossFlats.Seti(29.047)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 27 And MaxShaftDia.Geti <= 27.125 Then

            DovetailWidthAcrossFlats.Seti(29.172)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 27.125 And MaxShaftDia.Geti <= 27.25 Then

            DovetailWidthAcrossFlats.Seti(29.297)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 27.25 And MaxShaftDia.Geti <= 27.375 Then

            DovetailWidthAcrossFlats.Seti(29.422)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        If MaxShaftDia.Geti > 27.375 And MaxShaftDia.Geti <= 27.5 Then

            DovetailWidthAcrossFlats.Seti(29.547)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' The last 24-slot row: 27.625 + 1 = 28.625.
        If MaxShaftDia.Geti > 27.5 And MaxShaftDia.Geti <= 27.625 Then

            DovetailWidthAcrossFlats.Seti(29.672)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(28.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(24)

        End If

        ' A shaft of 27.7 gets 26 slots and size 9: bore 27.75 + 1 = 28.75.
        If MaxShaftDia.Geti > 27.625 And MaxShaftDia.Geti <= 27.75 Then

            ' The slot count rises from 24 to 26 and the stave size drops from 10 to 9. Both sizes
            ' use the 1.0 clearance, so the bore and width across flats keep rising by 0.125,
            ' unlike the earlier changes in slot count.
            DovetailWidthAcrossFlats.Seti(29.797)
            ' Slot width goes from the size-10 value of 3.187 down to the size-9 value of 3.062.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(28.75)
            DovetailSizeNoOfStave.SetValue(9)
            ' Twenty-six slots apply from here up to a shaft of 30.25.
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 27.75 And MaxShaftDia.Geti <= 27.875 Then

            DovetailWidthAcrossFlats.Seti(29.922)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(28.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        ' A shaft of exactly 28 gets bore 29 and width across flats 30.048, which is 0.126 above
        ' the previous row.
        If MaxShaftDia.Geti > 27.875 And MaxShaftDia.Geti <= 28 Then

            DovetailWidthAcrossFlats.Seti(30.048)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28 And MaxShaftDia.Geti <= 28.125 Then

            DovetailWidthAcrossFlats.Seti(30.173)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.125 And MaxShaftDia.Geti <= 28.25 Then

            DovetailWidthAcrossFlats.Seti(30.298)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.25)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.25 And MaxShaftDia.Geti <= 28.375 Then

            DovetailWidthAcrossFlats.Seti(30.423)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.375 And MaxShaftDia.Geti <= 28.5 Then

            DovetailWidthAcrossFlats.Seti(30.548)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.5 And MaxShaftDia.Geti <= 28.625 Then

            DovetailWidthAcrossFlats.Seti(30.673)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.625 And MaxShaftDia.Geti <= 28.75 Then

            DovetailWidthAcrossFlats.Seti(30.798)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 28.75 And MaxShaftDia.Geti <= 28.875 Then

            DovetailWidthAcrossFlats.Seti(30.923)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(29.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        ' A shaft of exactly 29 gets bore 30 and width across flats 31.051, which is 0.128 above
        ' the previous row.
        If MaxShaftDia.Geti > 28.875 And MaxShaftDia.Geti <= 29 Then

            DovetailWidthAcrossFlats.Seti(31.051)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(30)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(26)

        End If

        ' A shaft of 29.1 gets size 10: bore 29.125 + 1 = 30.125.
        If MaxShaftDia.Geti > 29 And MaxShaftDia.Geti <= 29.125 Then

            ' The stave size goes from 9 to 10 within the 26-slot range.
            DovetailWidthAcrossFlats.Seti(31.176)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.125 And MaxShaftDia.Geti <= 29.25 Then

            DovetailWidthAcrossFlats.Seti(31.301)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.25 And MaxShaftDia.Geti <= 29.375 Then

            DovetailWidthAcrossFlats.Seti(31.426)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.375 And MaxShaftDia.Geti <= 29.5 Then

            DovetailWidthAcrossFlats.Seti(31.551)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.5 And MaxShaftDia.Geti <= 29.625 Then

            DovetailWidthAcrossFlats.Seti(31.676)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.625 And MaxShaftDia.Geti <= 29.75 Then

            DovetailWidthAcrossFlats.Seti(31.801)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.75 And MaxShaftDia.Geti <= 29.875 Then

            DovetailWidthAcrossFlats.Seti(31.926)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(30.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 29.875 And MaxShaftDia.Geti <= 30 Then

            DovetailWidthAcrossFlats.Seti(32.052)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(31)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        If MaxShaftDia.Geti > 30 And MaxShaftDia.Geti <= 30.125 Then

            DovetailWidthAcrossFlats.Seti(32.177)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(31.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        ' The last 26-slot row: 30.25 + 1 = 31.25.
        If MaxShaftDia.Geti > 30.125 And MaxShaftDia.Geti <= 30.25 Then

            DovetailWidthAcrossFlats.Seti(32.302)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(31.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(26)

        End If

        ' A shaft of 30.3 gets 28 slots and size 9: bore 30.375 + 1 = 31.375.
        If MaxShaftDia.Geti > 30.25 And MaxShaftDia.Geti <= 30.375 Then

            ' The slot count rises from 26 to 28 and the stave size drops from 10 to 9. The bore
            ' and width across flats keep their 0.125 step.
            DovetailWidthAcrossFlats.Seti(32.427)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(31.375)
            DovetailSizeNoOfStave.SetValue(9)
            ' Twenty-eight slots apply from here up to a shaft of 32.375.
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 30.375 And MaxShaftDia.Geti <= 30.5 Then

            DovetailWidthAcrossFlats.Seti(32.552)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(31.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 30.5 And MaxShaftDia.Geti <= 30.625 Then

            DovetailWidthAcrossFlats.Seti(32.677)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(31.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 30.625 And MaxShaftDia.Geti <= 30.75 Then

            DovetailWidthAcrossFlats.Seti(32.802)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(31.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 30.75 And MaxShaftDia.Geti <= 30.875 Then

            DovetailWidthAcrossFlats.Seti(32.927)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(31.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        ' A shaft of exactly 31 gets bore 32 and width across flats 33.055, which is 0.128 above
        ' the previous row.
        If MaxShaftDia.Geti > 30.875 And MaxShaftDia.Geti <= 31 Then

            DovetailWidthAcrossFlats.Seti(33.055)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(32)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31 And MaxShaftDia.Geti <= 31.125 Then

            DovetailWidthAcrossFlats.Seti(33.18)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(32.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.125 And MaxShaftDia.Geti <= 31.25 Then

            DovetailWidthAcrossFlats.Seti(33.305)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(32.25)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.25 And MaxShaftDia.Geti <= 31.375 Then

            DovetailWidthAcrossFlats.Seti(33.43)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(32.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.375 And MaxShaftDia.Geti <= 31.5 Then

            DovetailWidthAcrossFlats.Seti(33.555)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(32.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(28)

        End If

        ' A shaft of 31.6 gets size 10: bore 31.625 + 1 = 32.625.
        If MaxShaftDia.Geti > 31.5 And MaxShaftDia.Geti <= 31.625 Then

            ' The stave size goes from 9 to 10 within the 28-slot range.
            DovetailWidthAcrossFlats.Seti(33.68)
            ' Slot width 3.187 for size 10.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(32.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.625 And MaxShaftDia.Geti <= 31.75 Then

            DovetailWidthAcrossFlats.Seti(33.805)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(32.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.75 And MaxShaftDia.Geti <= 31.875 Then

            DovetailWidthAcrossFlats.Seti(33.93)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(32.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 31.875 And MaxShaftDia.Geti <= 32 Then

            DovetailWidthAcrossFlats.Seti(34.056)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(33)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 32 And MaxShaftDia.Geti <= 32.125 Then

            DovetailWidthAcrossFlats.Seti(34.181)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(33.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        If MaxShaftDia.Geti > 32.125 And MaxShaftDia.Geti <= 32.25 Then

            DovetailWidthAcrossFlats.Seti(34.306)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(33.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        ' The last 28-slot row: 32.375 + 1 = 33.375.
        If MaxShaftDia.Geti > 32.25 And MaxShaftDia.Geti <= 32.375 Then

            DovetailWidthAcrossFlats.Seti(34.431)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(33.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(28)

        End If

        ' A shaft of 32.4 gets 30 slots and size 9: bore 32.5 + 1 = 33.5.
        If MaxShaftDia.Geti > 32.375 And MaxShaftDia.Geti <= 32.5 Then

            ' The slot count rises from 28 to 30 and the stave size drops from 10 to 9. The bore
            ' and width across flats step normally.
            DovetailWidthAcrossFlats.Seti(34.556)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(33.5)
            DovetailSizeNoOfStave.SetValue(9)
            ' Thirty slots apply from here up to a shaft of 35.375.
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 32.5 And MaxShaftDia.Geti <= 32.625 Then

            DovetailWidthAcrossFlats.Seti(34.681)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(33.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 32.625 And MaxShaftDia.Geti <= 32.75 Then

            DovetailWidthAcrossFlats.Seti(34.806)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(33.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 32.75 And MaxShaftDia.Geti <= 32.875 Then

            DovetailWidthAcrossFlats.Seti(34.931)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(33.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        ' A shaft of exactly 33 gets bore 34 and width across flats 35.059, which is 0.128 above
        ' the previous row.
        If MaxShaftDia.Geti > 32.875 And MaxShaftDia.Geti <= 33 Then

            DovetailWidthAcrossFlats.Seti(35.059)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33 And MaxShaftDia.Geti <= 33.125 Then

            DovetailWidthAcrossFlats.Seti(35.184)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.125)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.125 And MaxShaftDia.Geti <= 33.25 Then

            DovetailWidthAcrossFlats.Seti(35.309)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.25)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.25 And MaxShaftDia.Geti <= 33.375 Then

            DovetailWidthAcrossFlats.Seti(35.434)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.375)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.375 And MaxShaftDia.Geti <= 33.5 Then

            DovetailWidthAcrossFlats.Seti(35.559)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.5)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.5 And MaxShaftDia.Geti <= 33.625 Then

            DovetailWidthAcrossFlats.Seti(35.684)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.625 And MaxShaftDia.Geti <= 33.75 Then

            DovetailWidthAcrossFlats.Seti(35.809)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 33.75 And MaxShaftDia.Geti <= 33.875 Then

            DovetailWidthAcrossFlats.Seti(35.934)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(34.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(30)

        End If

        ' A shaft of exactly 34 takes this row: size 10, bore 35 and width across flats 36.06, a
        ' gap of 1.06.
        If MaxShaftDia.Geti > 33.875 And MaxShaftDia.Geti <= 34 Then

            ' The stave size goes from 9 to 10 within the 30-slot range.
            DovetailWidthAcrossFlats.Seti(36.06)
            ' Slot width 3.187 for size 10. This is the last stretch in which size 10 appears.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34 And MaxShaftDia.Geti <= 34.125 Then

            DovetailWidthAcrossFlats.Seti(36.185)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.125 And MaxShaftDia.Geti <= 34.25 Then

            DovetailWidthAcrossFlats.Seti(36.31)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.25 And MaxShaftDia.Geti <= 34.375 Then

            DovetailWidthAcrossFlats.Seti(36.435)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.375 And MaxShaftDia.Geti <= 34.5 Then

            DovetailWidthAcrossFlats.Seti(36.56)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.5)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.5 And MaxShaftDia.Geti <= 34.625 Then

            DovetailWidthAcrossFlats.Seti(36.685)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.625)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.625 And MaxShaftDia.Geti <= 34.75 Then

            DovetailWidthAcrossFlats.Seti(36.81)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.75)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 34.75 And MaxShaftDia.Geti <= 34.875 Then

            DovetailWidthAcrossFlats.Seti(36.935)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(35.875)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        ' Because the upper bound is inclusive, a shaft of exactly 35 gets a bore of 36 from this
        ' row, not 36.125.
        If MaxShaftDia.Geti > 34.875 And MaxShaftDia.Geti <= 35 Then

            ' 37.063 is 0.128 above the previous row's 36.935, giving a gap of 1.063 to the bore
            ' of 36.
            DovetailWidthAcrossFlats.Seti(37.063)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(36)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        ' A shaft of 35.1 lands here: bore 35.125 + 1 = 36.125.
        If MaxShaftDia.Geti > 35 And MaxShaftDia.Geti <= 35.125 Then

            DovetailWidthAcrossFlats.Seti(37.188)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(36.125)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 35.125 And MaxShaftDia.Geti <= 35.25 Then

            DovetailWidthAcrossFlats.Seti(37.313)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(36.25)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        If MaxShaftDia.Geti > 35.25 And MaxShaftDia.Geti <= 35.375 Then

            DovetailWidthAcrossFlats.Seti(37.438)
            DovetailWidthOfSlot.Seti(3.187)
            DovetailStaveCarrierInsideDia.Seti(36.375)
            DovetailSizeNoOfStave.SetValue(10)
            DovetailNoSlotTotal.SetValue(30)

        End If

        ' A shaft of 35.4 gets 32 slots and size 9: bore 35.5 + 1 = 36.5.
        If MaxShaftDia.Geti > 35.375 And MaxShaftDia.Geti <= 35.5 Then

            ' The slot count rises from 30 to 32 and the stave size drops from 10 to 9. This is
            ' the last change in slot count before the table ends at 36.
            DovetailWidthAcrossFlats.Seti(37.563)
            ' Slot width 3.062 for size 9.
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(36.5)
            DovetailSizeNoOfStave.SetValue(9)
            ' Thirty-two slots, the largest count, apply from here to the end of the table at 36.
            DovetailNoSlotTotal.SetValue(32)

        End If

        If MaxShaftDia.Geti > 35.5 And MaxShaftDia.Geti <= 35.625 Then

            DovetailWidthAcrossFlats.Seti(37.688)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(36.625)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(32)

        End If

        If MaxShaftDia.Geti > 35.625 And MaxShaftDia.Geti <= 35.75 Then

            DovetailWidthAcrossFlats.Seti(37.813)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(36.75)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(32)

        End If

        If MaxShaftDia.Geti > 35.75 And MaxShaftDia.Geti <= 35.875 Then

            DovetailWidthAcrossFlats.Seti(37.938)
            DovetailWidthOfSlot.Seti(3.062)
            DovetailStaveCarrierInsideDia.Seti(36.875)
            DovetailSizeNoOfStave.SetValue(9)
            DovetailNoSlotTotal.SetValue(32)

        End If

        ' This is the last row. Diameters above 36 match no block, so the outputs keep their
        ' earlier values rather than being zeroed as they are below 6.75.
        If MaxShaftDia.Geti > 35.875 And MaxShaftDia.Geti <= 36 Then

            ' 38.064 is the largest width across flats the table gives. For a shaft of 36,
            ' GetPreferredHousingDiameters rounds its GetM value to 0.01 and uses it for both
            ' housing diameters.
            DovetailWidthAcrossFlats.Seti(38.064)
            DovetailWidthOfSlot.Seti(3.062)
            ' 36 + 1 = 37, the largest bore in the table.
            DovetailStaveCarrierInsideDia.Seti(37)
            DovetailSizeNoOfStave.SetValue(9)
            ' After this row the closing block reads size 9 and sets the stave name and thickness
            ' from entry 9 of each list.
            DovetailNoSlotTotal.SetValue(32)

        End If

        ' This must stay after the table because it reads the stave size the table has just
        ' written. Both lists are indexed directly by the stave size number. The guard keeps the
        ' index in 1 to 10, which is the full range the table produces, so entry 0 of either list
        ' is never read here. Any size above 10 added to the table would also need new list
        ' entries and a wider guard.
        If DovetailSizeNoOfStave.GetValue >= 1 And DovetailSizeNoOfStave.GetValue <= 10 Then

            ' The name is the list entry for this stave size, followed by five spaces and the text
            ' "(Standard)".
            DovetailStaveName = DovetailStaveNameList(DovetailSizeNoOfStave.GetValue) + Space(5) + "(Standard)"
            ' Thickness comes from a second list indexed by the same size number, so that list and
            ' DovetailStaveNameList must stay aligned entry for entry.
            DovetailStaveThickness.Seti(DovetailStaveThicknessListI(DovetailSizeNoOfStave.GetValue))

        End If

    End Sub

#End Region

End Class
