Imports MySql.Data.MySqlClient

Namespace DataAccess2
    Partial Friend Class DbHelpers
#Region "变量"
        ''' <summary>
        ''' Each of these Shared fields is typed As Object and holds an instance of the type named
        ''' in its initializer, so every use casts it back with DirectCast. Because they start as
        ''' fresh instances rather than Nothing, the first cache comparison in the pricing methods
        ''' always has an object to read.
        ''' </summary>
        Public Shared Context As Object = New dp.SessionContext()
        ''' <summary>
        ''' Parameters caches the ExportItem most recently read by ReadParameters. ComputeAmount and
        ''' ComputeBalance reuse it while its Code, Name and Spec still equal the requested scheme
        ''' code, Footer and Tooltip, and otherwise replace it.
        ''' </summary>
        Public Shared Parameters As Object = New cd.ExportItem()
        Public Shared Header As Object = New Startup.StartupState()
        ''' <summary>
        ''' Rate holds the calibration row ComputeSummary last loaded. It is kept while its Label
        ''' and Title still equal the item's Source and the state's Footer.
        ''' </summary>
        Public Shared Rate As Object = New Calibration.Calibrator()
        ''' <summary>
        ''' Term holds the default-values row ComputeSummary last loaded. It is reused while its
        ''' Caption and Description still match the item's Source and the state's Footer.
        ''' </summary>
        Public Shared Term As Object = New App.Defaults.DefaultValues()
        ''' <summary>
        ''' Schedule holds the stepped-charge row ComputeSummary last loaded. It is reused while its
        ''' Label and Title still match the item's Source and the state's Footer.
        ''' </summary>
        Public Shared Schedule As Object = New Controls.InitState()
        ''' <summary>
        ''' Detail holds the range row ComputeSummary last loaded. It is keyed only on Name and
        ''' Category against the item's Source and the state's Footer.
        ''' </summary>
        Public Shared Detail As Object = New cq.DetailInfo()
        ''' <summary>
        ''' Record caches the DataRecord for the last Suffix priced. ComputeAmount reads its
        ''' SchemeCode and its two rounding steps, and reloads it only when Name no longer equals
        ''' the incoming Suffix.
        ''' </summary>
        Public Shared Record As Object = New dk.DataRecord()
#End Region

        ''' <summary>
        ''' Every other member of this class is Shared, so callers use the pricing and data methods
        ''' without creating an instance; the constructor only runs InitializeInstance.
        ''' </summary>
        Public Sub New()
            InitializeInstance(Me)
        End Sub

#Region "计算价格"
        ''' <summary>
        ''' Prices one TimingState. It loads the DataRecord for the state's Suffix, rounds ScoreOne
        ''' up to the record's score step, and finds the ExportItem for the scheme, Footer and
        ''' Tooltip. It then takes either the banded total or the single fee, rounds that up to the
        ''' charge step, and adds the result of EvaluateScript on the item's Price text. A missing
        ''' ExportItem makes the amount 0.
        ''' </summary>
        Public Shared Function ComputeAmount(ByVal e As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim amount As Double
            Dim fraction As Double
            Dim total As Double
            Dim totalFraction As Double
            Dim fee As Double
            Dim feeFraction As Double
            ' Only a Suffix change triggers a database read. Repeated pricing for the same Suffix
            ' reuses the cached record's scheme and rounding values.
            If DirectCast(Record, dk.DataRecord).Name <> info.Suffix Then
                Record = ReadRecord(info.Suffix)
            End If
            Dim rec As dk.DataRecord = DirectCast(Record, dk.DataRecord)
            ' A rounding step is applied only when it lies in (0, 1]; zero, negative or larger
            ' values leave ScoreOne untouched. With a step of 1, any fractional part is pushed up
            ' to the next whole number.
            If rec.ScoreRounding > 0 And rec.ScoreRounding <= 1 Then
                ' Fix truncates toward zero, and rounding to two places removes floating noise.
                ' For ScoreOne 3.2 the fraction is 0.2, and a negative ScoreOne gives a negative
                ' fraction that the next test skips.
                fraction = Math.Round(info.ScoreOne - Fix(info.ScoreOne), 2)
                If fraction > 0 Then
                    ' With step 0.5, ScoreOne 3.2 has fraction 0.2, so it becomes 3.5; 3.7 has
                    ' fraction 0.7, so it becomes 4.0. A fraction exactly equal to the step leaves
                    ' 3.5 unchanged. The adjusted value is written back to info.ScoreOne, which
                    ' every later step reads.
                    If fraction < rec.ScoreRounding Then
                        info.ScoreOne = info.ScoreOne + (rec.ScoreRounding - fraction)
                    ElseIf fraction > rec.ScoreRounding Then
                        info.ScoreOne = info.ScoreOne + (1 - fraction)
                    End If
                End If
            End If
            ' The cached ExportItem is reused only when all three keys match. Any difference
            ' re-queries with the record's scheme code, the state's Footer and its Tooltip.
            If DirectCast(Parameters, cd.ExportItem).Code <> rec.SchemeCode Or DirectCast(Parameters, cd.ExportItem).Name <> info.Footer Or DirectCast(Parameters, cd.ExportItem).Spec <> info.Tooltip Then
                Parameters = ReadParameters(rec.SchemeCode, info.Footer, info.Tooltip)
                ' When no row matched, ReadParameters returns a fresh ExportItem. Its empty Code
                ' makes this test true, because VB string equality also treats Nothing as "". The
                ' lookup is then retried with Header in place of Footer.
                If DirectCast(Parameters, cd.ExportItem).Code = "" Then
                    Parameters = ReadParameters(rec.SchemeCode, info.Header, info.Tooltip)
                End If
            End If
            Dim prm As cd.ExportItem = DirectCast(Parameters, cd.ExportItem)
            ' An empty Code after both lookups means no pricing row exists for this scheme and
            ' area, so the amount is 0 and EvaluateScript is not called.
            If prm.Code <> "" Then
                ' A non-empty Address selects banded pricing through ComputeTotal. Otherwise
                ' ComputeFee prices directly from the row named by Sender and Receiver.
                If prm.Address <> "" Then
                    total = 0
                    total = ComputeTotal(e, Parameters)
                    ' The charge is rounded up with the same rule as the score, using
                    ' ChargeRounding. With step 0.5, 12.30 becomes 12.50 and 12.80 becomes 13.00,
                    ' while 12.50 and whole numbers stay as they are.
                    If rec.ChargeRounding > 0 And rec.ChargeRounding <= 1 Then
                        totalFraction = Math.Round(total - Fix(total), 2)
                        If totalFraction > 0 Then
                            If totalFraction < rec.ChargeRounding Then
                                total += rec.ChargeRounding - totalFraction
                            ElseIf totalFraction > rec.ChargeRounding Then
                                total += 1 - totalFraction
                            End If
                        End If
                    End If
                    ' EvaluateScript receives the Price text of the ExportItem together with the
                    ' already rounded ScoreOne, Footer and Tooltip, and its result is added to the
                    ' rounded total.
                    amount = total + cc.InterestCalculator.EvaluateScript(prm.Price, info.ScoreOne, info.Footer, info.Tooltip)
                Else
                    fee = 0
                    fee = ComputeFee(e, Parameters)
                    ' Same rounding rule as the banded branch, applied to the single fee from
                    ' ComputeFee before the Price script result is added.
                    If rec.ChargeRounding > 0 And rec.ChargeRounding <= 1 Then
                        feeFraction = Math.Round(fee - Fix(fee), 2)
                        If feeFraction > 0 Then
                            If feeFraction < rec.ChargeRounding Then
                                fee += rec.ChargeRounding - feeFraction
                            ElseIf feeFraction > rec.ChargeRounding Then
                                fee += 1 - feeFraction
                            End If
                        End If
                    End If
                    amount = fee + cc.InterestCalculator.EvaluateScript(prm.Price, info.ScoreOne, info.Footer, info.Tooltip)
                End If
            Else
                amount = 0
            End If
            Return amount
        End Function

        ''' <summary>
        ''' Same lookup and combination as ComputeAmount, but the scheme code comes from the caller
        ''' rather than from a DataRecord. No DataRecord is read, and neither ScoreOne nor the
        ''' resulting charge is rounded to a step.
        ''' </summary>
        Public Shared Function ComputeBalance(ByVal e As Object, ByVal code As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim balance As Double
            Dim total As Double
            Dim fee As Double
            ' This shares the Parameters cache with ComputeAmount, so calling the two methods
            ' alternately with different codes forces a fresh read each time.
            If DirectCast(Parameters, cd.ExportItem).Code <> CStr(code) Or DirectCast(Parameters, cd.ExportItem).Name <> info.Footer Or DirectCast(Parameters, cd.ExportItem).Spec <> info.Tooltip Then
                Parameters = ReadParameters(code, info.Footer, info.Tooltip)
                ' This fallback works as in ComputeAmount: an empty Code means not found, so the
                ' lookup is retried with Header as the area.
                If DirectCast(Parameters, cd.ExportItem).Code = "" Then
                    Parameters = ReadParameters(code, info.Header, info.Tooltip)
                End If
            End If
            Dim prm As cd.ExportItem = DirectCast(Parameters, cd.ExportItem)
            If prm.Code <> "" Then
                ' The branch choice is the same as in ComputeAmount, and the partial result is
                ' added to EvaluateScript on the Price text without any rounding step.
                If prm.Address <> "" Then
                    total = 0
                    total = ComputeTotal(e, Parameters)
                    balance = total + cc.InterestCalculator.EvaluateScript(prm.Price, info.ScoreOne, info.Footer, info.Tooltip)
                Else
                    fee = 0
                    fee = ComputeFee(e, Parameters)
                    balance = fee + cc.InterestCalculator.EvaluateScript(prm.Price, info.ScoreOne, info.Footer, info.Tooltip)
                End If
            Else
                balance = 0
            End If
            Return balance
        End Function

        ''' <summary>
        ''' Chooses one of four pricing tables by comparing Sender with four localized labels, then
        ''' loads the row named by Receiver. Each branch tries the state's Footer first and then
        ''' Header, and returns 0 when neither yields a row or when Sender matches no label. Unlike
        ''' ComputeSummary, this never touches the Shared caches, so each call reads the database.
        ''' </summary>
        Public Shared Function ComputeFee(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim prm As cd.ExportItem = DirectCast(o, cd.ExportItem)
            Dim fee As Double
            If prm.Sender = GetLocalizedText(20890) Then
                Dim rateRow As New Calibration.Calibrator()
                rateRow = LoadRateInfo(prm.Receiver, info.Footer)
                ' Loaders return a blank object when no row matches, so an empty Label is the
                ' not-found signal for both the Footer attempt and the Header retry.
                If rateRow.Label = "" Then
                    rateRow = LoadRateInfo(prm.Receiver, info.Header)
                End If
                If rateRow.Label = "" Then
                    fee = 0
                Else
                    fee = ComputeRateValue(e, rateRow)
                End If
            ElseIf prm.Sender = GetLocalizedText(12418) Then
                ' The term branch returns a fixed Scale value; its not-found signal is an empty
                ' Caption rather than Label.
                Dim termRow As New App.Defaults.DefaultValues()
                termRow = LoadTermInfo(prm.Receiver, info.Footer)
                If termRow.Caption = "" Then
                    termRow = LoadTermInfo(prm.Receiver, info.Header)
                End If
                If termRow.Caption = "" Then
                    fee = 0
                Else
                    fee = GetTermValue(e, termRow)
                End If
            ElseIf prm.Sender = GetLocalizedText(20898) Then
                ' The schedule row feeds ComputeScheduledPayment; an empty Label after both areas
                ' gives a fee of 0.
                Dim scheduleRow As New Controls.InitState()
                scheduleRow = LoadScheduleInfo(prm.Receiver, info.Footer)
                If scheduleRow.Label = "" Then
                    scheduleRow = LoadScheduleInfo(prm.Receiver, info.Header)
                End If
                If scheduleRow.Label = "" Then
                    fee = 0
                Else
                    fee = ComputeScheduledPayment(e, scheduleRow)
                End If
            ElseIf prm.Sender = GetLocalizedText(20906) Then
                Dim detailRow As New cq.DetailInfo()
                ' Detail rows are chosen by ScoreOne as well as code and area, so the row returned
                ' depends on where the score falls in the stored ranges.
                detailRow = LoadDetailInfo(prm.Receiver, info.Footer, info.ScoreOne)
                If detailRow.Name = "" Then
                    detailRow = LoadDetailInfo(prm.Receiver, info.Header, info.ScoreOne)
                End If
                If detailRow.Name = "" Then
                    fee = 0
                Else
                    fee = ComputeDetailValue(e, detailRow)
                End If
            Else
                fee = 0
            End If
            Return fee
        End Function

        ''' <summary>
        ''' Linear charge: ScoreOne times Scale plus Ratio, rounded to two places, with Weight as a
        ''' floor. For ScoreOne 12, Scale 1.5 and Ratio 3 the value is 21.00. With Weight 25 the
        ''' method returns 25 instead.
        ''' </summary>
        Public Shared Function ComputeRateValue(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim rateRow As Calibration.Calibrator = DirectCast(o, Calibration.Calibrator)
            Dim value As Double
            value = 0
            value = Math.Round(info.ScoreOne * rateRow.Scale + rateRow.Ratio, 2)
            If value < rateRow.Weight Then
                Return rateRow.Weight
            Else
                Return value
            End If
        End Function

        ''' <summary>
        ''' Returns the row's Scale as a flat charge. The state argument is not read, so the score
        ''' has no effect on this kind of fee.
        ''' </summary>
        Public Shared Function GetTermValue(ByVal e As Object, ByVal o As Object) As Double
            Return DirectCast(o, App.Defaults.DefaultValues).Scale
        End Function

        ''' <summary>
        ''' Stepped charge. Scale is the base, and Speed is the part of ScoreOne it covers. The rest
        ''' is split into whole blocks of Angle at Ratio each, and a partial block is priced in
        ''' sub-steps of Delay at Weight each, capped at Ratio. Example: ScoreOne 7.3, Speed 1,
        ''' Scale 10, Angle 2, Ratio 4, Delay 0.5, Weight 1. Remaining is 6.3, giving 3 whole blocks
        ''' and leftover 0.3, which is one started sub-step costing 1, so 10 + 12 + 1 = 23.
        ''' </summary>
        Public Shared Function ComputeScheduledPayment(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim sched As Controls.InitState = DirectCast(o, Controls.InitState)
            Dim payment As Double
            Dim remaining As Double
            Dim periods As Long
            Dim leftover As Double
            Dim steps As Long
            Dim extra As Double
            Dim stepCharge As Double
            ' A zero or negative score costs nothing, not even the base Scale.
            If info.ScoreOne <= 0 Then
                payment = 0
            Else
                remaining = 0
                ' Rounded to two places so that a score just over Speed does not leave
                ' floating-point residue. For ScoreOne 7.3 and Speed 1 the remaining amount is
                ' 6.3.
                remaining = Math.Round(info.ScoreOne - sched.Speed, 2)
                ' If the score does not exceed Speed, only the base is charged: ScoreOne 0.8 with
                ' Speed 1 returns Scale.
                If remaining > 0 Then
                    periods = 0
                    leftover = 0
                    ' An exact multiple of Angle needs no partial block. With remaining 4 and
                    ' Angle 2 there are 2 periods, so payment is Scale + 2 × Ratio, which is 18
                    ' for Scale 10 and Ratio 4.
                    If Fix(remaining / sched.Angle) = remaining / sched.Angle Then
                        ' CLng rounds to the nearest whole number, but here the quotient is
                        ' already whole, so periods is exactly remaining divided by Angle.
                        periods = CLng(remaining / sched.Angle)
                        leftover = 0
                        payment = sched.Scale + sched.Ratio * periods
                    Else
                        periods = CLng(Fix(remaining / sched.Angle))
                        ' The leftover is the remainder of the last incomplete block, recovered
                        ' from the fractional part of the quotient. For 6.3 / 2 = 3.15 it is 0.15
                        ' × 2 = 0.3. A quotient that is only a hair off a whole number can round
                        ' this to 0.00.
                        leftover = Math.Round((remaining / sched.Angle - Fix(remaining / sched.Angle)) * sched.Angle, 2)
                        ' Sub-step pricing applies only when Delay lies strictly between 0 and
                        ' Angle. Otherwise the partial block is charged as one more full block of
                        ' Ratio.
                        If sched.Delay > 0 And sched.Delay < sched.Angle Then
                            steps = 0
                            ' A leftover that is an exact multiple of Delay is charged per
                            ' completed sub-step: leftover 1.0 with Delay 0.5 and Weight 1 adds 2.
                            ' A leftover rounded to 0.00 also lands here and adds nothing.
                            If Fix(leftover / sched.Delay) = leftover / sched.Delay Then
                                extra = 0
                                extra = Math.Round(Fix(leftover / sched.Delay) * sched.Weight, 2)
                                ' Capping at Ratio keeps a partial block from costing more than a
                                ' full block, however many sub-steps it spans.
                                If extra > sched.Ratio Then
                                    extra = sched.Ratio
                                End If
                                payment = sched.Scale + sched.Ratio * periods + extra
                            Else
                                stepCharge = 0
                                ' Fix counts the completed sub-steps. Leftover 0.3 with Delay 0.5
                                ' gives 0, and leftover 1.2 gives 2.
                                steps = CLng(Fix(leftover / sched.Delay))
                                ' The started sub-step is charged as a whole one. For 0 completed
                                ' sub-steps and Weight 1 this adds 1; for 2 completed it adds 3,
                                ' unless capped by Ratio.
                                stepCharge = Math.Round(sched.Weight * (steps + 1), 2)
                                If stepCharge > sched.Ratio Then
                                    stepCharge = sched.Ratio
                                End If
                                payment = sched.Scale + sched.Ratio * periods + stepCharge
                            End If
                        Else
                            ' Without usable sub-steps, any partial block rounds up to a whole
                            ' block. Remaining 6.3 with Angle 2 is charged as 4 blocks of Ratio.
                            payment = sched.Scale + sched.Ratio * (periods + 1)
                        End If
                    End If
                Else
                    payment = sched.Scale
                End If
            End If
            Return payment
        End Function

        ''' <summary>
        ''' Range-row charge. Rate is a base amount and ExtraUnit is a per-unit multiplier on
        ''' ScoreOne. When Condition equals the localized label, it also adds ExtraFee for each
        ''' BaseFee-sized step of ScoreOne above MinValue. Any other Condition skips the stepped
        ''' part.
        ''' </summary>
        Public Shared Function ComputeDetailValue(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim detailRow As cq.DetailInfo = DirectCast(o, cq.DetailInfo)
            Dim value As Double
            If detailRow.Condition = GetLocalizedText(13134) Then
                Dim steps As Double = 0
                ' Fix truncates the step count toward zero. For ScoreOne 12, MinValue 5 and
                ' BaseFee 3 the quotient 7/3 = 2.33 gives 2.
                steps = Fix((info.ScoreOne - detailRow.MinValue) / detailRow.BaseFee)
                ' A fractional quotient means a started step, which is counted as a full one. In
                ' the example, 2 becomes 3 and the value is Rate + 3 × ExtraFee + 12 × ExtraUnit.
                ' An exact quotient such as 6/3 stays at 2.
                If Fix((info.ScoreOne - detailRow.MinValue) / detailRow.BaseFee) <> (info.ScoreOne - detailRow.MinValue) / detailRow.BaseFee Then
                    steps += 1
                End If
                value = detailRow.Rate + steps * detailRow.ExtraFee + detailRow.ExtraUnit * info.ScoreOne
            Else
                value = detailRow.Rate + detailRow.ExtraUnit * info.ScoreOne
            End If
            Return value
        End Function

        ''' <summary>
        ''' Total for an item that points at an Address of bands. When Remark equals the localized
        ''' label, ScoreOne is cut into bands, each priced by ComputeSummary, and the parts are
        ''' summed. Otherwise the single band matching ScoreOne is priced whole. A missing single
        ''' band gives 0.
        ''' </summary>
        Public Shared Function ComputeTotal(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim prm As cd.ExportItem = DirectCast(o, cd.ExportItem)
            Dim total As Double
            If prm.Remark = GetLocalizedText(13134) Then
                Dim target As New App.Models.TimingState()
                ' Starts as a one-element array that LoadItems grows or replaces in place through
                ' its ByRef parameter. When no rows match, this starting array is left as it is.
                Dim items(0) As App.State.SessionState
                Dim sum As Double = 0
                Dim portion As Double = 0
                ' The unmodified score is kept here because target.ScoreOne is overwritten with
                ' each band's width while the loop runs.
                Dim original As Double = info.ScoreOne
                LoadItems(prm.Address, info.ScoreOne, items)
                ' Any exception while summing the bands makes the whole banded total 0 rather than
                ' passing the error up to ComputeAmount or ComputeBalance.
                Try
                    For i As Integer = 0 To items.Length - 1
                        ' Each band runs from its Ratio to its Scale. A band wholly below the
                        ' score is priced on its full width, and the band containing the score on
                        ' the part up to it. With bands 0–10 and 10–20 and score 15, the widths
                        ' are 10 and 5.
                        If original > items(i).Scale Then
                            portion = items(i).Scale - items(i).Ratio
                            ' ComputeSummary reads ScoreOne from the state it is given, so the
                            ' band width is placed there before each call.
                            target = info
                            target.ScoreOne = portion
                            sum += ComputeSummary(target, items(i))
                        Else
                            portion = original - items(i).Ratio
                            target = info
                            target.ScoreOne = portion
                            sum += ComputeSummary(target, items(i))
                        End If
                    Next
                    ' After all bands are summed, info.ScoreOne is set back to the original score,
                    ' rounded to two places, so that EvaluateScript in the callers sees the full
                    ' score.
                    info.ScoreOne = Math.Round(original, 2)
                    total = sum
                Catch ex As Exception
                    total = 0
                End Try
            Else
                Dim item As New App.State.SessionState()
                ' The single-band path passes the score to the loader as the selector, so the
                ' returned band is the one the query matches for this ScoreOne.
                item = LoadItemInfo(prm.Address, info.ScoreOne)
                If item.Label = "" Then
                    total = 0
                Else
                    total = ComputeSummary(e, item)
                End If
            End If
            Return total
        End Function

        ''' <summary>
        ''' Prices one band item by its Title, using one of the same four localized labels as
        ''' ComputeFee, and loads the row named by Source. Unlike ComputeFee, each kind is cached in
        ''' its Shared field and is re-read only when Source or Footer differ from the cached key.
        ''' An unmatched Title or a missing row gives 0.
        ''' </summary>
        Public Shared Function ComputeSummary(ByVal e As Object, ByVal o As Object) As Double
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim item As App.State.SessionState = DirectCast(o, App.State.SessionState)
            Dim summary As Double
            If item.Title = GetLocalizedText(20890) Then
                ' The cached calibration row is kept unless its Label or Title differ from Source
                ' and Footer; a changed key reloads with Footer, then with Header.
                If DirectCast(Rate, Calibration.Calibrator).Label <> item.Source Or DirectCast(Rate, Calibration.Calibrator).Title <> info.Footer Then
                    Rate = LoadRateInfo(item.Source, info.Footer)
                    If DirectCast(Rate, Calibration.Calibrator).Label = "" Then
                        Rate = LoadRateInfo(item.Source, info.Header)
                    End If
                End If
                ' The not-found test runs after the cache step, so a blank row from a failed
                ' lookup stays cached and gives 0 until the key changes.
                If DirectCast(Rate, Calibration.Calibrator).Label = "" Then
                    summary = 0
                Else
                    summary = ComputeRateValue(e, Rate)
                End If
            ElseIf item.Title = GetLocalizedText(12418) Then
                ' The term cache is keyed on Caption and Description instead of Label and Title,
                ' matching the fields LoadTermInfo fills.
                If DirectCast(Term, App.Defaults.DefaultValues).Caption <> item.Source Or DirectCast(Term, App.Defaults.DefaultValues).Description <> info.Footer Then
                    Term = LoadTermInfo(item.Source, info.Footer)
                    If DirectCast(Term, App.Defaults.DefaultValues).Caption = "" Then
                        Term = LoadTermInfo(item.Source, info.Header)
                    End If
                End If
                If DirectCast(Term, App.Defaults.DefaultValues).Caption = "" Then
                    summary = 0
                Else
                    summary = GetTermValue(e, Term)
                End If
            ElseIf item.Title = GetLocalizedText(20898) Then
                ' The schedule cache is keyed on Label and Title; ComputeScheduledPayment then
                ' reads the band width that ComputeTotal placed in ScoreOne.
                If DirectCast(Schedule, Controls.InitState).Label <> item.Source Or DirectCast(Schedule, Controls.InitState).Title <> info.Footer Then
                    Schedule = LoadScheduleInfo(item.Source, info.Footer)
                    If DirectCast(Schedule, Controls.InitState).Label = "" Then
                        Schedule = LoadScheduleInfo(item.Source, info.Header)
                    End If
                End If
                If DirectCast(Schedule, Controls.InitState).Label = "" Then
                    summary = 0
                Else
                    summary = ComputeScheduledPayment(e, Schedule)
                End If
            ElseIf item.Title = GetLocalizedText(20906) Then
                ' The detail cache compares only Name and Category. ScoreOne is passed to the
                ' loader only when the row is re-read.
                If DirectCast(Detail, cq.DetailInfo).Name <> item.Source Or DirectCast(Detail, cq.DetailInfo).Category <> info.Footer Then
                    Detail = LoadDetailInfo(item.Source, info.Footer, info.ScoreOne)
                    If DirectCast(Detail, cq.DetailInfo).Name = "" Then
                        Detail = LoadDetailInfo(item.Source, info.Header, info.ScoreOne)
                    End If
                End If
                If DirectCast(Detail, cq.DetailInfo).Name = "" Then
                    summary = 0
                Else
                    summary = ComputeDetailValue(e, Detail)
                End If
            Else
                summary = 0
            End If
            Return summary
        End Function
#End Region

#Region "数据读取"
        ''' <summary>
        ''' Reads the DataRecord whose key matches suffix, escaped and embedded in the query text.
        ''' It maps the first row's thirteen columns by position and returns a blank DataRecord when
        ''' no row matches. The connection comes from the application state and must already be
        ''' open; this method neither opens nor closes it.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal suffix As Object) As dk.DataRecord
            Dim rec As New dk.DataRecord()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' The suffix is escaped with MySqlHelper.EscapeString before it is concatenated
            ' between the fixed query fragments, so quotes in the key cannot end the string
            ' literal.
            Dim sql As String = GetLocalizedText(20468) & MySqlHelper.EscapeString(Convert.ToString(suffix)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            ' The reader must be closed before the next command runs on the same connection,
            ' because MySQL Connector allows only one open reader per connection. Both branches
            ' close it, and the Finally block covers exceptions.
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                ' Columns are read by position, so their order must match the select list in the
                ' query text. A NULL in any of them makes CStr or CDbl throw on DBNull.
                rec.Id = CLng(reader.GetValue(0))
                rec.Name = CStr(reader.GetValue(1))
                rec.uta = CStr(reader.GetValue(2))
                rec.utb = CStr(reader.GetValue(3))
                rec.utc = CStr(reader.GetValue(4))
                rec.utd = CStr(reader.GetValue(5))
                rec.ute = CStr(reader.GetValue(6))
                rec.utf = CStr(reader.GetValue(7))
                rec.utg = CStr(reader.GetValue(8))
                rec.uth = CStr(reader.GetValue(9))
                rec.SchemeCode = CStr(reader.GetValue(10))
                ' These two steps feed the rounding in ComputeAmount, which applies each one only
                ' when it lies in (0, 1].
                rec.ScoreRounding = CDbl(reader.GetValue(11))
                rec.ChargeRounding = CDbl(reader.GetValue(12))
                reader.Close()
                Return rec
            Else
                reader.Close()
                Return rec
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Looks up the ExportItem for a scheme code, area and tooltip, and returns a blank
        ''' ExportItem, whose Code compares equal to "", when none matches.
        ''' </summary>
        Public Shared Function ReadParameters(ByVal code As Object, ByVal footer As Object, ByVal tooltip As Object) As cd.ExportItem
            ' An empty tooltip is replaced by a fixed localized value before the query is built,
            ' so callers passing "" still get a concrete match key.
            If CStr(tooltip) = "" Then
                tooltip = GetLocalizedText(16332)
            End If
            Dim item As New cd.ExportItem()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(20660) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(20810) & MySqlHelper.EscapeString(Convert.ToString(footer)) & GetLocalizedText(20834) & MySqlHelper.EscapeString(Convert.ToString(tooltip)) & GetLocalizedText(20860)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                ' Ten columns are mapped by position; Address and Remark later steer ComputeTotal,
                ' and Sender and Receiver steer ComputeFee.
                item.Id = CLng(reader.GetValue(0))
                item.Code = CStr(reader.GetValue(1))
                item.Name = CStr(reader.GetValue(2))
                item.Spec = CStr(reader.GetValue(3))
                item.Sender = CStr(reader.GetValue(4))
                item.Receiver = CStr(reader.GetValue(5))
                item.Address = CStr(reader.GetValue(6))
                item.Remark = CStr(reader.GetValue(7))
                item.Weight = CStr(reader.GetValue(8))
                item.Price = CStr(reader.GetValue(9))
                reader.Close()
                Return item
            Else
                reader.Close()
                Return item
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Fetches the calibration row for a code and area, using the same escaped concatenation
        ''' and first-row-only pattern. A blank result has an empty Label, which ComputeFee and
        ''' ComputeSummary treat as not found.
        ''' </summary>
        Public Shared Function LoadRateInfo(ByVal code As Object, ByVal area As Object) As Calibration.Calibrator
            Dim rateRow As New Calibration.Calibrator()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(20916) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(20810) & MySqlHelper.EscapeString(Convert.ToString(area)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                rateRow.Offset = CLng(reader.GetValue(0))
                rateRow.Label = CStr(reader.GetValue(1))
                rateRow.Title = CStr(reader.GetValue(2))
                ' Scale, Ratio and Weight become the slope, offset and floor used by
                ' ComputeRateValue.
                rateRow.Scale = CDbl(reader.GetValue(3))
                rateRow.Ratio = CDbl(reader.GetValue(4))
                rateRow.Weight = CDbl(reader.GetValue(5))
                reader.Close()
                Return rateRow
            Else
                reader.Close()
                Return rateRow
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Fetches the default-values row for a code and area; the only numeric column, Scale, is
        ''' the flat amount that GetTermValue returns.
        ''' </summary>
        Public Shared Function LoadTermInfo(ByVal code As Object, ByVal area As Object) As App.Defaults.DefaultValues
            Dim termRow As New App.Defaults.DefaultValues()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(21032) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(20810) & MySqlHelper.EscapeString(Convert.ToString(area)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                termRow.Offset = CLng(reader.GetValue(0))
                termRow.Caption = CStr(reader.GetValue(1))
                termRow.Description = CStr(reader.GetValue(2))
                termRow.Scale = CDbl(reader.GetValue(3))
                reader.Close()
                Return termRow
            Else
                reader.Close()
                Return termRow
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Fetches the stepped-charge row for a code and area. Its nine columns must arrive in this
        ''' order, because ComputeScheduledPayment reads Scale, Ratio, Speed, Angle, Delay and
        ''' Weight with distinct roles.
        ''' </summary>
        Public Shared Function LoadScheduleInfo(ByVal code As Object, ByVal area As Object) As Controls.InitState
            Dim scheduleRow As New Controls.InitState()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(21128) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(20810) & MySqlHelper.EscapeString(Convert.ToString(area)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                scheduleRow.Count = CLng(reader.GetValue(0))
                scheduleRow.Label = CStr(reader.GetValue(1))
                scheduleRow.Title = CStr(reader.GetValue(2))
                scheduleRow.Scale = CDbl(reader.GetValue(3))
                scheduleRow.Ratio = CDbl(reader.GetValue(4))
                scheduleRow.Speed = CDbl(reader.GetValue(5))
                scheduleRow.Angle = CDbl(reader.GetValue(6))
                scheduleRow.Delay = CDbl(reader.GetValue(7))
                scheduleRow.Weight = CDbl(reader.GetValue(8))
                reader.Close()
                Return scheduleRow
            Else
                reader.Close()
                Return scheduleRow
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Fetches the range row for a code and area that fits the given weight; the weight appears
        ''' twice in the query, around the bounds fragments.
        ''' </summary>
        Public Shared Function LoadDetailInfo(ByVal code As Object, ByVal area As Object, ByVal weight As Double) As cq.DetailInfo
            Dim detailRow As New cq.DetailInfo()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' Weights are written with the invariant culture, so 12.5 always appears as 12.5 in
            ' the SQL text, even where the current culture would write 12,5.
            Dim sql As String = GetLocalizedText(21278) & weight.ToString(Globalization.CultureInfo.InvariantCulture) & GetLocalizedText(21430) & weight.ToString(Globalization.CultureInfo.InvariantCulture) & GetLocalizedText(21456) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(20810) & MySqlHelper.EscapeString(Convert.ToString(area)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                detailRow.Id = CLng(reader.GetValue(0))
                detailRow.Name = CStr(reader.GetValue(1))
                detailRow.Category = CStr(reader.GetValue(2))
                detailRow.MinValue = CDbl(reader.GetValue(3))
                detailRow.MaxValue = CDbl(reader.GetValue(4))
                detailRow.Rate = CDbl(reader.GetValue(5))
                detailRow.Condition = CStr(reader.GetValue(6))
                detailRow.BaseFee = CDbl(reader.GetValue(7))
                detailRow.ExtraFee = CDbl(reader.GetValue(8))
                detailRow.ExtraUnit = CDbl(reader.GetValue(9))
                reader.Close()
                Return detailRow
            Else
                reader.Close()
                Return detailRow
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Fetches the single band for a code whose bounds fit the weight; only the first matching
        ''' row is used, and a blank SessionState with an empty Label means none.
        ''' </summary>
        Public Shared Function LoadItemInfo(ByVal code As Object, ByVal weight As Double) As App.State.SessionState
            Dim item As New App.State.SessionState()
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' The weight is formatted with the invariant culture, so a period is always the
            ' decimal separator in the SQL text.
            Dim sql As String = GetLocalizedText(21484) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(21608) & weight.ToString(Globalization.CultureInfo.InvariantCulture) & GetLocalizedText(21430) & weight.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            If reader.Read() Then
                item.Position = CLng(reader.GetValue(0))
                item.Label = CStr(reader.GetValue(1))
                item.Ratio = CDbl(reader.GetValue(2))
                item.Scale = CDbl(reader.GetValue(3))
                item.Title = CStr(reader.GetValue(4))
                item.Source = CStr(reader.GetValue(5))
                reader.Close()
                Return item
            Else
                reader.Close()
                Return item
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Loads every band for a code into the caller's array, filtering with the weight inserted
        ''' once into the query. It returns True when rows were found. With no rows the array passed
        ''' in is returned untouched and the result is False.
        ''' </summary>
        Public Shared Function LoadItems(ByVal code As Object, ByVal weight As Double, ByRef items() As App.State.SessionState) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(21484) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(21608) & weight.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            ' Starting at -1 lets the first row land at index 0.
            Dim index As Long = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ' ReDim Preserve grows the array by one slot per row. On the first row it
                    ' resizes to a single element, so a longer array passed in ends up with
                    ' exactly as many elements as there are rows.
                    ReDim Preserve items(CInt(index))
                    items(CInt(index)) = New App.State.SessionState()
                    items(CInt(index)).Position = CLng(reader.GetValue(0))
                    items(CInt(index)).Label = CStr(reader.GetValue(1))
                    items(CInt(index)).Ratio = CDbl(reader.GetValue(2))
                    items(CInt(index)).Scale = CDbl(reader.GetValue(3))
                    items(CInt(index)).Title = CStr(reader.GetValue(4))
                    items(CInt(index)).Source = CStr(reader.GetValue(5))
                Loop
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Collects the first column of every row for a code within the date range of two
        ''' DateTimePicker controls into keys. It returns True when any row exists; with no rows,
        ''' keys is left as passed in.
        ''' </summary>
        Public Shared Function FillKeyArray(ByRef keys() As String, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' Both dates are formatted with the same localized format string, so the text must be
            ' a pattern the database accepts for the comparison in the query.
            Dim sql As String = GetLocalizedText(16340) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Dim index As Long = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ' Same growth pattern as LoadItems: the array is resized to the current row
                    ' count on each row, so earlier contents beyond it are dropped.
                    ReDim Preserve keys(CInt(index))
                    keys(CInt(index)) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Same collection as FillKeyArray, with an extra escaped category placed ahead of the date
        ''' range in the query.
        ''' </summary>
        Public Shared Function FillParameterArray(ByVal category As Object, ByRef values() As String, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(16472) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(16574) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Dim index As Long = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    values(CInt(index)) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Same collection as FillKeyArray, driven by a different query text, and fills names with
        ''' the first column of each row.
        ''' </summary>
        Public Shared Function FillNameArray(ByRef names() As String, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(21634) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Dim index As Long = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ReDim Preserve names(CInt(index))
                    names(CInt(index)) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Builds a date-range query for a code and hands it to FetchDataTable, which fills a table
        ''' named by a localized string. The other table loaders below follow the same pattern with
        ''' different query fragments.
        ''' </summary>
        Public Shared Function LoadTable(ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(16620) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Same date-range and code filter as LoadTable, with a different leading query fragment.
        ''' </summary>
        Public Shared Function LoadTableById(ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(21740) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Adds an escaped category ahead of the date range; it shares its leading fragment with
        ''' LoadDetailTable and differs in the fragment that follows the category.
        ''' </summary>
        Public Shared Function LoadReportTable(ByVal category As Object, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(16944) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(17252) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Category, date range and code filter, with its own leading fragment; the category
        ''' fragment is the same one FillParameterArray uses.
        ''' </summary>
        Public Shared Function LoadSummaryTable(ByVal category As Object, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(17296) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(16574) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Shares the leading fragment of LoadReportTable and differs only in the fragment joining
        ''' the category to the date range.
        ''' </summary>
        Public Shared Function LoadDetailTable(ByVal category As Object, ByVal code As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(16944) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22064) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(code))
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Loads a table for a code with no date range; the code is escaped and wrapped in the same
        ''' closing fragment the single-row readers use.
        ''' </summary>
        Public Shared Function LoadTableByName(ByVal code As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(22108) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim tableName As String = GetLocalizedText(14102)
            Return FetchDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Runs a query through a MySqlDataAdapter and returns the named table from a new DataSet.
        ''' On any error it shows the exception text in a message box and returns the empty
        ''' DataTable created at the start, so callers get a table with no columns instead of
        ''' Nothing.
        ''' </summary>
        Public Shared Function FetchDataTable(ByVal query As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
            Dim adapter As New MySqlDataAdapter()
            Dim ds As New DataSet()
            Dim table As New DataTable()
            Dim sql As String = CStr(query)
            Dim cmd As New MySqlCommand(sql, DirectCast(conn, MySqlConnection))
            Try
                adapter.SelectCommand = cmd
                ' If the connection is closed, Fill opens it for the query and closes it again
                ' afterwards; an open connection is left open.
                adapter.Fill(ds, CStr(tableName))
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Reads one ChartDataRecord for a code and category within a date range. Column 0 must be
        ''' a 32-bit integer, since GetInt32 does not convert, and column 1 goes through CDbl. Any
        ''' exception returns whatever was filled so far, or a blank record.
        ''' </summary>
        Public Shared Function LoadClientInfo(ByVal code As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As z.ChartDataRecord
            Dim reader As MySqlDataReader = Nothing
            Dim result As New z.ChartDataRecord()
            Try
                Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
                Dim sql As String = GetLocalizedText(17970) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
                Dim cmd As New MySqlCommand(sql, conn)
                ' reader stays Nothing if building the query or opening the command fails. The
                ' nested Try in the handler absorbs the NullReferenceException that closing it
                ' would then raise.
                reader = cmd.ExecuteReader()
                If reader.Read() Then
                    result.CurrentValue = reader.GetInt32(0)
                    result.PreviousValue = CDbl(reader.GetValue(1))
                    reader.Close()
                    Return result
                End If
                reader.Close()
                Return result
            Catch ex As Exception
                Try
                    reader.Close()
                Catch closeEx As Exception
                End Try
                Return result
            End Try
        End Function

        ''' <summary>
        ''' Same shape as LoadClientInfo, with a different leading query fragment: column 0 as a
        ''' 32-bit integer, column 1 as a Double, and a blank or partial record on any exception.
        ''' </summary>
        Public Shared Function LoadAccountInfo(ByVal code As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As z.ChartDataRecord
            Dim reader As MySqlDataReader = Nothing
            Dim result As New z.ChartDataRecord()
            Try
                Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
                Dim sql As String = GetLocalizedText(22438) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
                Dim cmd As New MySqlCommand(sql, conn)
                reader = cmd.ExecuteReader()
                If reader.Read() Then
                    result.CurrentValue = reader.GetInt32(0)
                    result.PreviousValue = CDbl(reader.GetValue(1))
                    reader.Close()
                    Return result
                End If
                reader.Close()
                Return result
            Catch ex As Exception
                Try
                    reader.Close()
                Catch closeEx As Exception
                End Try
                Return result
            End Try
        End Function
#End Region

#Region "数据写入"
        ''' <summary>
        ''' Executes a write whose target is chosen by date range, category and code embedded in the
        ''' text, and binds value as one VarChar parameter. It returns True only when at least one
        ''' row is affected. No Try is used, so database errors reach the caller.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal code As Object, ByVal value As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim sql As String = GetLocalizedText(22580) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            ' The parameter name comes from the localized text table and must match the
            ' placeholder inside the query text, or the value is not bound.
            Dim sqlParams As MySqlParameter() = {New MySqlParameter(GetLocalizedText(19518), MySqlDbType.VarChar)}
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If sqlParams IsNot Nothing Then
                cmd.Parameters.AddRange(sqlParams)
            End If
            ' The value is assigned after the parameter is added to the command; the command holds
            ' the same parameter object, so the later assignment is what gets sent.
            sqlParams(0).Value = value
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Same binding and affected-row test as InsertRecord, with a different leading query
        ''' fragment.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal code As Object, ByVal value As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim sql As String = GetLocalizedText(22684) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim sqlParams As MySqlParameter() = {New MySqlParameter(GetLocalizedText(19518), MySqlDbType.VarChar)}
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If sqlParams IsNot Nothing Then
                cmd.Parameters.AddRange(sqlParams)
            End If
            sqlParams(0).Value = value
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Executes a statement keyed by date range, category and code with no bound values; it
        ''' reports success only when rows are affected.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal code As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim sql As String = GetLocalizedText(22788) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Same shape as DeleteRecord, with its own leading fragment; True only when the statement
        ''' changes at least one row.
        ''' </summary>
        Public Shared Function InsertItem(ByVal code As Object, ByVal category As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim sql As String = GetLocalizedText(22894) & Format(DirectCast(startPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetLocalizedText(16046)) & GetLocalizedText(16464) & MySqlHelper.EscapeString(Convert.ToString(category)) & GetLocalizedText(22412) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' The result depends on the affected-row count that ExecuteNonQuery reports for the
        ''' statement, not on any rows it might return.
        ''' </summary>
        Public Shared Function RowExists(ByVal code As Object) As Boolean
            Dim sql As String = GetLocalizedText(23000) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Reports whether the query for the escaped code returns at least one row. The reader is
        ''' closed on both paths so the shared connection is free for the next command.
        ''' </summary>
        Public Shared Function HasRecord(ByVal code As Object) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = GetLocalizedText(23114) & MySqlHelper.EscapeString(Convert.ToString(code)) & GetLocalizedText(4328)
            Dim cmd As New MySqlCommand(sql, conn)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Writes a full TimingState as 25 bound parameters, with Caption also escaped into the
        ''' query text as the key. It returns True when at least one row is affected.
        ''' </summary>
        Public Shared Function InsertDetailRecord(ByVal e As Object) As Boolean
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim sql As String = GetLocalizedText(19778) & MySqlHelper.EscapeString(Convert.ToString(info.Caption)) & GetLocalizedText(4328)
            ' The order here fixes the indexes used below. Entries 0, 1, 19 and 23 are DateTime, 6
            ' and 8 are Decimal, and all others are VarChar, so each value must convert to its
            ' declared type.
            Dim sqlParams As MySqlParameter() = {
                New MySqlParameter(GetLocalizedText(19396), MySqlDbType.DateTime),
                New MySqlParameter(GetLocalizedText(19410), MySqlDbType.DateTime),
                New MySqlParameter(GetLocalizedText(19424), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19434), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19446), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19456), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19470), MySqlDbType.Decimal),
                New MySqlParameter(GetLocalizedText(19480), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19490), MySqlDbType.Decimal),
                New MySqlParameter(GetLocalizedText(19500), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19518), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19532), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19546), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19560), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19576), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19592), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19608), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19624), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19640), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19658), MySqlDbType.DateTime),
                New MySqlParameter(GetLocalizedText(19676), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19690), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19700), MySqlDbType.VarChar),
                New MySqlParameter(GetLocalizedText(19714), MySqlDbType.DateTime),
                New MySqlParameter(GetLocalizedText(19728), MySqlDbType.VarChar)
            }
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If sqlParams IsNot Nothing Then
                cmd.Parameters.AddRange(sqlParams)
            End If
            ' Values are bound by index. Inserting or removing a parameter above means shifting
            ' every later assignment, or fields go into the wrong placeholders.
            sqlParams(0).Value = info.FirstCapturedAt
            sqlParams(1).Value = info.SecondCapturedAt
            sqlParams(2).Value = info.Caption
            sqlParams(3).Value = info.Subtitle
            sqlParams(4).Value = info.Footer
            sqlParams(5).Value = info.Header
            ' ScoreOne is bound as Decimal; if ComputeAmount ran first on this state, the stored
            ' value is the score after step rounding.
            sqlParams(6).Value = info.ScoreOne
            sqlParams(7).Value = info.Tooltip
            sqlParams(8).Value = info.ScoreTwo
            sqlParams(9).Value = info.Prefix
            sqlParams(10).Value = info.Suffix
            sqlParams(11).Value = info.Placeholder
            sqlParams(12).Value = info.Hint
            sqlParams(13).Value = info.Description
            sqlParams(14).Value = info.Comment
            sqlParams(15).Value = info.Notes
            sqlParams(16).Value = info.Title
            sqlParams(17).Value = info.Heading
            sqlParams(18).Value = info.ResourceValueA
            sqlParams(19).Value = info.ThirdCapturedAt
            sqlParams(20).Value = info.Summary
            sqlParams(21).Value = info.Remark
            sqlParams(22).Value = info.ResourceValueB
            sqlParams(23).Value = info.FourthCapturedAt
            sqlParams(24).Value = info.Tag
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Writes ScoreTwo as a Decimal and Prefix as a VarChar for the row keyed by the escaped
        ''' Caption. It reuses two parameter names from InsertDetailRecord, so the query text must
        ''' contain those same placeholders.
        ''' </summary>
        Public Shared Function AddRecordParameter(ByVal e As Object) As Boolean
            Dim info As App.Models.TimingState = DirectCast(e, App.Models.TimingState)
            Dim sql As String = GetLocalizedText(23236) & MySqlHelper.EscapeString(Convert.ToString(info.Caption)) & GetLocalizedText(4328)
            Dim sqlParams As MySqlParameter() = {
                New MySqlParameter(GetLocalizedText(19490), MySqlDbType.Decimal),
                New MySqlParameter(GetLocalizedText(19500), MySqlDbType.VarChar)
            }
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim cmd As New MySqlCommand(sql, conn)
            If sqlParams IsNot Nothing Then
                cmd.Parameters.AddRange(sqlParams)
            End If
            sqlParams(0).Value = info.ScoreTwo
            sqlParams(1).Value = info.Prefix
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

        ''' <summary>
        ''' Every query fragment, comparison label, format string and parameter name in this class
        ''' comes through this lookup by numeric id, so an id whose text changes alters the SQL or
        ''' the branch matched.
        ''' </summary>
        Friend Shared Function GetLocalizedText(ByVal id As Integer) As String
            Return CStr(Localization3.ResourceLookup.GetString(id))
        End Function

    End Class
End Namespace
