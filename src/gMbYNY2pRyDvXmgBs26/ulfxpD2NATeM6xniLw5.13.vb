' Gathers the enclosing object's field values into three successive named groups and returns one
' result object. Each group is a new a5J6vb2rWSUCqlSNsCy. It is filled with key/value pairs
' through NafDcWZXfE, always with an empty third argument, and then passed to SayKINDTSsrYLhRvPBKe
' together with o.E2F8Yd7Xh6(). Most values are plain ToString results. A list, a byte array, a
' Hashtable and three dates are first flattened into single strings. A group is always complete
' before it is handed over, and each later group only starts after the earlier one has been sent.
Imports TELVIRIX
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Data.SQLite
Imports DevExpress.Utils
Imports System.Text


Namespace Global.gMbYNY2pRyDvXmgBs26

Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    Partial Friend NotInheritable Class X2Dtg625mwPcfXQsWV0

        Public Function GQYssR9v3r(ByVal c As Boolean, ByVal e As Boolean) As r0cKkX2Ft8tFhJDbhvq

            ' This single object is created once and its E2F8Yd7Xh6() result is passed with each
            ' of the three groups, so all groups go to the target obtained from it.
            Dim o As r0cKkX2Ft8tFhJDbhvq = New r0cKkX2Ft8tFhJDbhvq
            Dim p As a5J6vb2rWSUCqlSNsCy
            Dim s As StringBuilder
            Dim index As Integer
            Dim hexText As String
            Dim byteIndex As Integer
            Dim pairText As String
            Dim entries As IDictionaryEnumerator
            Dim parts As String()


            p = New a5J6vb2rWSUCqlSNsCy("Content")
            p.NafDcWZXfE("AlARBas", ykBsrws2Yo.ToString, "")
            p.NafDcWZXfE("Key1176844", MN4saynfcL.ToString, "")
            p.NafDcWZXfE("Key1176900", GGufl48TXe.ToString, "")
            p.NafDcWZXfE("Key1176948", d0psqwlrDe.ToString, "")
            ' The list is written only when it holds at least one element; an empty list leaves
            ' key Key1177022 out of the group entirely instead of storing an empty value.
            If O2AsATww77.Count > 0 Then
                s = New StringBuilder
                index = 0
                While index < O2AsATww77.Count
                    ' The separator goes before every element except the first, so n elements get
                    ' n-1 separators; for example, elements a, b, c give a, sep, b, sep, c.
                    If index > 0 Then
                        s.Append("Text1176998")
                    End If
                    s.Append(O2AsATww77(index).Replace("Text1174166", "Text282862").Replace("Text946590", "Text255590"))
                    index += 1
                End While
                p.NafDcWZXfE("Key1177022", s.ToString, "")
            End If
            p.NafDcWZXfE("Key1177092", E4DsM3SUDY.ToString, "")
            p.NafDcWZXfE("Key1177124", DX7s52tmlG.ToString, "")
            p.NafDcWZXfE("Key1177164", HersbEYvCp.ToString, "")
            p.NafDcWZXfE("CmdaGetCurrentTime", n7dvvjDTV1PRrkG8gv55(LUhsRd7FCX).ToString, "")
            p.NafDcWZXfE("CmdaGetCurrentTimeDB", n7dvvjDTV1PRrkG8gv55(OeSs6lNr8W).ToString, "")
            p.NafDcWZXfE("Key1177240", aD8sBDqmpN.ToString, "")
            p.NafDcWZXfE("Key1177268", fOpsGsBEKa.ToString, "")
            ' These two keys are always present with an empty value, whatever the object's state.
            p.NafDcWZXfE("SetCarab", "", "")
            p.NafDcWZXfE("CmdaGetResultPacs", "", "")
            p.NafDcWZXfE("Key1177466", K0VfFB2bve.ToString, "")
            p.NafDcWZXfE("SendMacAdd", EPgfYowLUa.ToString, "")
            p.NafDcWZXfE("pacs", SGFsXrl6Xp.ToString, "")
            p.NafDcWZXfE("CmdaGetSttCentral", aZts3DJonp.ToString, "")
            p.NafDcWZXfE("CmdaGetSttLab", HkDsJYRnOH.ToString, "")
            p.NafDcWZXfE("CmdaCard", SI4sE9gOXk.ToString, "")
            p.NafDcWZXfE("CmdaGetAreaDevice", DMMfoBwhYe.ToString, "")
            p.NafDcWZXfE("Key1177788", VGSsHlOU1B.ToString, "")
            p.NafDcWZXfE("CmdaSetListTest", WsNscMfACi.ToString, "")
            p.NafDcWZXfE("CmdaResultIssueTabPage", UcUsTSUISX.ToString, "")
            p.NafDcWZXfE("CmdaGetGlasfluTest", mQBs9QeYCC.ToString, "")
            p.NafDcWZXfE("CmdaGetEvaluateCertTabPage", Bw3fLMlQL2.ToString, "")
            p.NafDcWZXfE("Key1178020", HC7feEAoMc.ToString, "")
            p.NafDcWZXfE("CmdaGetBiochemTest", w2OfjT6jtP.ToString, "")
            p.NafDcWZXfE("CmdaGetListTest", VYZszJytyJ.ToString, "")
            p.NafDcWZXfE("Key1178204", Ew0fZw308a.ToString, "")
            p.NafDcWZXfE("CmdaGetBuaReTestflu", BC3f2xGQ2y.ToString, "")
            p.NafDcWZXfE("CmdaGetCurrentTab", GavfIVYM3a.ToString, "")
            p.NafDcWZXfE("recaptype", uoafgfIh1O.ToString, "")
            p.NafDcWZXfE("reclength", yCPfSqFNGA.ToString, "")
            p.NafDcWZXfE("vscnt", CtTfkH2JUO.ToString, "")
            p.NafDcWZXfE("vgDiskDialog", ExUfN9MVNs.ToString, "")
            p.NafDcWZXfE("Key1178486", prEf0V0r4H.ToString, "")
            p.NafDcWZXfE("Key1178526", RSTfxZmIxX.ToString, "")
            p.NafDcWZXfE("Key1178572", EimfpDx63v.ToString, "")
            p.NafDcWZXfE("CmdaGetKeyRemoteCharge", Vfsf8KWav6.ToString, "")
            p.NafDcWZXfE("CmdaGetTestResult", nr0fD4VKAV.ToString, "")
            p.NafDcWZXfE("CmdaGetSpecimenReplyTest", XlKftoYGI6.ToString, "")
            p.NafDcWZXfE("CmdaPreScreeningValue", ycLfhv0RuF.ToString, "")
            p.NafDcWZXfE("SetSenMtsReadCard", wOGfsPKknC.ToString, "")
            p.NafDcWZXfE("Key1178890", dDAffVs2AO.ToString, "")
            p.NafDcWZXfE("Key1178954", YVSfWMKYnm.ToString, "")
            p.NafDcWZXfE("CaChInck", BrefdEP20H.ToString, "")
            p.NafDcWZXfE("uvCAbAppCheck", uhHfnxHYfH.ToString, "")
            p.NafDcWZXfE("Key1179144", ddIfCaQb10.ToString, "")
            p.NafDcWZXfE("Key1179190", JksfuSCNe9.ToString, "")
            p.NafDcWZXfE("AlSCNfcN", rPIfKQg1pA.ToString, "")
            p.NafDcWZXfE("SendMsTo", pYTf1VBNgr.ToString, "")
            p.NafDcWZXfE("Key1179434", RqPfOdZvya.ToString, "")
            p.NafDcWZXfE("SetEkip", ebGfP8Whl3.ToString, "")
            p.NafDcWZXfE("CmdaCheckBeforeCallPacs", Te1s7n66w7.ToString, "")
            p.NafDcWZXfE("CmdaGetPacs", LMlf4yY3xv.ToString, "")
            ' Both entries here are fixed literals and do not depend on any field.
            p.NafDcWZXfE("Key1179686", "Text1179748", "")
            p.NafDcWZXfE("Key1179762", "Text1179818", "")
            p.NafDcWZXfE("Key1179830", KWJfi6cVot.ToString, "")
            p.NafDcWZXfE("Key1179922", v73swZPc1W.ToString, "")
            p.NafDcWZXfE("Key1179992", oRRfAI6H8j.ToString, "")
            p.NafDcWZXfE("Key1180046", u5jfQNqS9D.ToString, "")
            p.NafDcWZXfE("Key1180072", ckkfMxXnVW.ToString, "")
            p.NafDcWZXfE("AlStpNfcN", GhnfbjEuAD.ToString, "")
            p.NafDcWZXfE("CmdaGetCurrentDate", n7dvvjDTV1PRrkG8gv55(dYAfV9sqD7).ToString, "")
            p.NafDcWZXfE("checkPalMTS", aCxfvmaocq.ToString, "")
            p.NafDcWZXfE("Key1180270", YwifmQLVDI.ToString, "")
            p.NafDcWZXfE("AlCHNfcCrds", Ju0fybtZaP.ToString, "")
            p.NafDcWZXfE("Key1180404", H87frO9e5w.ToString, "")
            If c Then
                hexText = ""
                byteIndex = 0
                ' The cast to Byte() throws InvalidCastException if the stored value is not a byte
                ' array; an empty array skips the loop and leaves hexText as an empty string.
                While byteIndex < CType(gflCGrDTGPrNSgjXwn7Z(nC7faY2USq), Byte()).Length
                    ' Every byte is formatted with the same format string and appended in array
                    ' order, so the result is the concatenation of the per-byte texts.
                    hexText += CType(gflCGrDTGPrNSgjXwn7Z(nC7faY2USq), Byte())(byteIndex).ToString("Text379972")
                    byteIndex += 1
                End While
                p.NafDcWZXfE("Key1180444", hexText.ToString, "")
            ElseIf e Then
                ' Used only when c is False and e is True; the result of tMFAWsDTbTohYO0ptu4s is
                ' converted with CStr.
                p.NafDcWZXfE("Key1180444", CStr(tMFAWsDTbTohYO0ptu4s(nC7faY2USq)), "")
            Else
                ' With neither flag set, the field's own ToString is stored under the same key as
                ' the other two branches.
                p.NafDcWZXfE("Key1180444", nC7faY2USq.ToString, "")
            End If
            p.NafDcWZXfE("AlCowlModeNfc", dRUfqLoaNO.ToString, "")
            p.NafDcWZXfE("Key1180508", ulpfRnhAA1.ToString, "")
            p.NafDcWZXfE("CmdaGetState", Jg7f6m1PFq.ToString, "")
            p.NafDcWZXfE("Key1180570", aMAfBeqXe3.ToString, "")
            ' Each Hashtable entry adds key, separator, value, separator to pairText. A table of
            ' two entries therefore yields k1 s v1 s k2 s v2 s, and an empty table yields an empty
            ' string.
            pairText = ""
            ' The CType requires mBbWiJSuDX to be a Hashtable. Entries come out in Hashtable
            ' enumeration order, which does not follow insertion order, so the pair order in the
            ' text is not fixed.
            entries = CType(mBbWiJSuDX, Hashtable).GetEnumerator()
            While entries.MoveNext()
                parts = New String(4) {}
                parts(0) = pairText
                ' The second Replace looks for the same literal that is used as the separator in
                ' parts(2) and parts(4). This keeps separator text out of keys and values, so the
                ' separators in the result come only from those two slots.
                parts(1) = entries.Key.ToString().Replace("Text109764", "Text1180608").Replace("Text1173342", "Text1180624")
                parts(2) = "Text1173342"
                parts(3) = entries.Value.ToString().Replace("Text109764", "Text1180608").Replace("Text1173342", "Text1180624")
                parts(4) = "Text1173342"
                pairText = String.Concat(parts)
            End While
            ' This replacement runs over the whole joined string, separators and substituted texts
            ' included, after all entries have been appended.
            pairText = pairText.Replace("Text879200", "Text19306")
            p.NafDcWZXfE("Key1180640", pairText, "")
            p.NafDcWZXfE("AlSCNfcCrd", SnAWrtkIo1.ToString, "")
            SayKINDTSsrYLhRvPBKe(o.E2F8Yd7Xh6(), p)

            ' The second group starts from a new instance, so key names here are independent of
            ' those written to the first group.
            p = New a5J6vb2rWSUCqlSNsCy("Text1180762")
            p.NafDcWZXfE("AlCHNfcN", NQhfwr2JXC.ToString, "")
            p.NafDcWZXfE("AlCHNfcCrd", pwrfXkUHRu.ToString, "")
            p.NafDcWZXfE("AlStpNfcCrd", JICfGFX2G6.ToString, "")
            p.NafDcWZXfE("AlCHModeNfc", ze3f7HxfjJ.ToString, "")
            p.NafDcWZXfE("Key1180996", tp5f3iNWGl.ToString, "")
            p.NafDcWZXfE("AlCowNfcN", e2aWsrELev.ToString, "")
            p.NafDcWZXfE("Key1181126", ApyWfuH8N3.ToString, "")
            p.NafDcWZXfE("Key1181190", qnhWWB5Z68.ToString, "")
            p.NafDcWZXfE("Key1181256", zoYfJHnfwS.ToString, "")
            p.NafDcWZXfE("Key1181342", psHfEP8Iy2.ToString, "")
            ' A constant False is stored here, not a field value.
            p.NafDcWZXfE("Key1181400", False.ToString, "")
            p.NafDcWZXfE("Key1181444", cLhf9JwU0v.ToString, "")
            p.NafDcWZXfE("Key1181482", OdjfcmDSHa.ToString, "")
            p.NafDcWZXfE("Key1181520", toHfzO3Xos.ToString, "")
            p.NafDcWZXfE("Key1181562", GwVWZ1saOS.ToString, "")
            p.NafDcWZXfE("Key1181600", psHfEP8Iy2.ToString, "")
            p.NafDcWZXfE("Key1181642", String.Concat(hSwfH1jMS7.Year.ToString("Text1172542"), hSwfH1jMS7.Month.ToString("Text379956"), hSwfH1jMS7.Day.ToString("Text379956")), "")
            p.NafDcWZXfE("Key1181702", J6JWoslx4H.ToString, "")
            p.NafDcWZXfE("Key1181750", PiMW2xy2G1.ToString, "")
            p.NafDcWZXfE("AlSCModeNfc", OkwWIo1ZSy.ToString, "")
            p.NafDcWZXfE("Key1181880", FYFWkb9kRw.ToString, "")
            p.NafDcWZXfE("Key1181924", MW2W0rJc5L.ToString, "")
            p.NafDcWZXfE("Key1181968", go6Wx1McLc.ToString, "")
            p.NafDcWZXfE("AlCycleModeNfc", K8oWgySw8J.ToString, "")
            p.NafDcWZXfE("CmdaGetLasMts", NatWSWcppC.ToString, "")
            p.NafDcWZXfE("CmdaGetWaitingList", menWN6Vb5Y.ToString, "")
            p.NafDcWZXfE("Key1182178", RjvWpGlTJW.ToString, "")
            p.NafDcWZXfE("Key1182236", String.Concat(hSwfH1jMS7.Year.ToString("Text1172542"), hSwfH1jMS7.Month.ToString("Text379956"), hSwfH1jMS7.Day.ToString("Text379956")), "")
            p.NafDcWZXfE("Key1182280", X2XW8UYQHK.ToString, "")
            p.NafDcWZXfE("Key1182354", CFqfU7cTt4.ToString, "")
            p.NafDcWZXfE("Key1182440", EouWKroKKv.ToString, "")
            p.NafDcWZXfE("Key1182502", rA1W1Mjfdm.ToString, "")
            p.NafDcWZXfE("Key1182574", YIZWV0OXd9.ToString, "")
            p.NafDcWZXfE("Key1182654", d0iWmQN2sB.ToString, "")
            p.NafDcWZXfE("Key1182704", I9nWyIbbfq.ToString, "")
            p.NafDcWZXfE("Key1182758", OXYWOCqVA2.ToString, "")
            p.NafDcWZXfE("Key1182808", eCTWPgGMsw.ToString, "")
            p.NafDcWZXfE("Key1182858", tUIWYoSxlh.ToString, "")
            ' This date follows the same year-month-day pattern but is taken from EQWWtJHDvK
            ' instead of hSwfH1jMS7.
            p.NafDcWZXfE("Key1182922", String.Concat(EQWWtJHDvK.Year.ToString("Text1172542"), EQWWtJHDvK.Month.ToString("Text379956"), EQWWtJHDvK.Day.ToString("Text379956")), "")
            SayKINDTSsrYLhRvPBKe(o.E2F8Yd7Xh6(), p)

            p = New a5J6vb2rWSUCqlSNsCy("Text1182972")
            p.NafDcWZXfE("Key1182990", V57WDQjtXj.ToString, "")
            p.NafDcWZXfE("Key1183024", PyvWhmq9WI.ToString, "")
            p.NafDcWZXfE("Key1183066", gDnWdHC81M.ToString, "")
            p.NafDcWZXfE("Key1183116", Y6BWnkikPo.ToString, "")
            p.NafDcWZXfE("SetDoctor", JuZWCCg819.ToString, "")
            ' This key is always stored with an empty value.
            p.NafDcWZXfE("Key1183206", "", "")
            p.NafDcWZXfE("Key1183278", mvKWLOgTkF.ToString, "")
            p.NafDcWZXfE("Key1183330", l2FWeWQUUU.ToString, "")
            p.NafDcWZXfE("SetTimeBlueTooth", RQoWjuWpdm.ToString, "")
            p.NafDcWZXfE("Key1183442", CStr(EkvjkDDTrORBjyr4txJc(Nf3WlWsF3n)), "")
            p.NafDcWZXfE("Key1183502", CStr(EkvjkDDTrORBjyr4txJc(PSyWu6kMUt)), "")
            p.NafDcWZXfE("Key1183558", axmWFI024b.ToString, "")
            SayKINDTSsrYLhRvPBKe(o.E2F8Yd7Xh6(), p)

            Return o
        End Function

    End Class

End Class

End Namespace
