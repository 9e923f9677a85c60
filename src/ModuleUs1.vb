''' <summary>
''' Derives a machine string from the operating system InstallDate and compares a stored value
''' against a key computed from it. SB_Us_Get reads InstallDate through WMI and drops the zone
''' offset. It builds "N" plus a date-part sum (hour weighted 111, minute 11, plus the fraction),
''' then the character-code sum of the date text, each padded to four digits. FU_Pw_Get turns a
''' string into "38", a letter chosen by its code sum mod 26, the sum and the sum divided by 3.
''' FU_UiPw_Chk compares that key with the first line of fdt0.ini, which SB_UiPw_Frw reads in mode 0
''' and writes otherwise.
''' </summary>
Module ModuleUs1
    Private Const FN_pwfil = "fdt0.ini"
    Public Sub SB_Us_Get(ByRef Prtd As String)
        'net
        Dim objInstance As System.Management.ManagementObject
        Dim colInstance As System.Management.ManagementObjectCollection
        Dim objClass As System.Management.ManagementClass
        Dim clone As System.Globalization.CultureInfo
        Dim updated As System.DateTime
        Dim i%, j%, retnum%
        Dim wm%, kaup$
        Dim result() As String

        kaup = ""
        'WMIにアクセスし、コンピュータ情報を取得するためのオブジェクトを取得
        objClass = New System.Management.ManagementClass("Win32_OperatingSystem")
        colInstance = objClass.GetInstances()
        For Each objInstance In colInstance
            kaup = (CStr(objInstance.Item("InstallDate")))
        Next
        objClass.Dispose()
        colInstance.Dispose()
        objInstance = Nothing

        clone = System.Globalization.CultureInfo.InvariantCulture
        kaup = System.Text.RegularExpressions.Regex.Replace(kaup, "[+\-][0-9]+", "")
        result = kaup.Split("."c)
        retnum = 0
        If result.Length = 2 Then
            retnum = Integer.Parse(result(1))
        End If

        updated = System.DateTime.ParseExact(result(0), "yyyyMMddHHmmss", _
          clone, _
          System.Globalization.DateTimeStyles.AdjustToUniversal)
        wm = 0
        wm += Integer.Parse(updated.Year) + Integer.Parse(updated.Month) + Integer.Parse(updated.Day)
        wm += Integer.Parse(updated.Hour) * 111
        wm += Integer.Parse(updated.Minute) * 11
        wm += Integer.Parse(updated.Second)
        wm += retnum

        i = 0
        For j = 0 To kaup.Length - 1
            i = i + Asc(kaup(j))
        Next j
        Prtd = "N" + CStr(String.Format("{0:D4}", wm)) + CStr(String.Format("{0:D4}", i))
    End Sub
    Public Function FU_Pw_Get(ByVal Pusid$) As String
        Dim i% = 0, a%, b%, c%
        Dim sum$
        Dim busyo$
        Dim kaup$
        Dim j%

        sum = ""
        busyo = "38"
        kaup = ""
        c = Asc("a")
        For j = 0 To Pusid.Length - 1
            i = i + Asc(Pusid.Chars(j))
        Next j
        a = i Mod 26
        b = i \ 3
        c = c + a
        kaup = Chr(c)
        sum += busyo + kaup + CStr(i) + CStr(b)
        Return sum
    End Function
    Public Function FU_UiPw_Chk() As Boolean
        Dim rtcd As Boolean = False
        Dim usid As String
        Dim wkpwd1 As String
        Dim wkpwd2 As String
        usid = ""

        wkpwd1 = ""
        wkpwd2 = ""
        Call SB_Us_Get(usid)

        wkpwd1 = FU_Pw_Get(usid)

        Call SB_UiPw_Frw(0, wkpwd2)

        If wkpwd2 <> Nothing And wkpwd2 <> "" Then
            If wkpwd1 = wkpwd2 Then
                rtcd = True
            End If
        End If
        Return (rtcd)

    End Function
    Public Sub SB_UiPw_Frw(ByVal Pmod As Integer, ByRef Ppwd As String)
        Dim fnam As String
        fnam = S_Crir
        fnam += FN_pwfil

        Dim wkpas As String = String.Empty
        Dim rtcd As Boolean = False

        If Pmod = 0 Then
            If System.IO.File.Exists(fnam) Then
                Ppwd = ""


                Dim sr As New System.IO.StreamReader(fnam, System.Text.Encoding.UTF8)

                wkpas = sr.ReadLine()
                sr.Close()

                If wkpas <> Nothing And wkpas <> "" Then
                    If wkpas.Length > 3 Then
                        Ppwd = wkpas
                    End If
                End If
            End If

        Else
            If Ppwd <> Nothing And Ppwd <> "" Then
                If Ppwd.Length > 3 Then
                    wkpas = Ppwd
                    Dim sw As New System.IO.StreamWriter(fnam, _
                           False, _
                           System.Text.Encoding.UTF8)

                    sw.Write(wkpas)
                    sw.Close()
                End If
            End If
        End If

    End Sub

End Module
