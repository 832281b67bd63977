Imports Microsoft.Win32

''' <summary>
''' All state is Shared, so every instance sees the same serial and activation data. Load rebuilds
''' the serial from registry values, Create generates and stores new ones, and Fits checks a code
''' against the stored MAC and product ID.
''' </summary>
Public Class clsActivationcodeSerialPair
    'Contains the logic of the activation-code-serialno. pair.

    Private Shared m_sActivationcode As String 'The activationkey
    Private Shared m_sSerialNo As String 'The serialno.
    Private Shared m_iVersion As Integer 'The software version
    ''' <summary>
    ''' Shift applied by CryptStr and UnCryptStr; it is also the first character of the serial.
    ''' </summary>
    Private Shared m_iRandom As Integer 'The randomization factor for the serialno.
    Private Shared m_sMac As String 'The Mac-adress of the computer
    Private Shared m_sCryptMac As String 'The crypted Mac-Adress
    Private Shared m_sProductID As String 'The productID
    Private Shared m_sCryptProductID As String 'The crypted productID
    Private Shared m_sIni As String 'Initials for the EMail-adress
    Private Shared m_iLen As Integer 'The length of the rest of the EMail-adress

    Private Shared m_sEMail As String 'The EMail-Adress to be set up.

    Private Shared m_sRegistryKey As String 'The registry key for storing.

    Private Shared m_bIsActivated As Boolean

    ''' <summary>
    ''' Starts at today, so the trial cannot be expired until Load or Create reads the stored date.
    ''' </summary>
    Private Shared m_dtInstDate As Date = Today()

    ''' <summary>
    ''' Expiry begins on day 91; day 90 still counts as inside the trial.
    ''' </summary>
    Public Function TrialPeriodExpired() As Boolean
        'Checks wether the trialperiod is expired.

        If (DateDiff(DateInterval.Day, m_dtInstDate, Today) > 90) Then
            Return True
        Else
            Return False
        End If



    End Function


    Public Function GetActivationKey() As String
        Return m_sActivationcode
    End Function

    ''' <summary>
    ''' Validates the stored key again through Fits, which clears it when it does not match.
    ''' </summary>
    Public Function IsActivated() As Boolean

        If Not (m_bIsActivated) Then
            Return Fits(m_sActivationcode)
        Else
            Return m_bIsActivated
        End If


    End Function

    ''' <summary>
    ''' Accepts 20 characters, or 24 including four dashes. After the dashes are removed, position 0
    ''' is the shift digit, 1-2 the encrypted product ID, 3-4 initials, 5-6 a length, 7-18 the
    ''' encrypted MAC and 19 the version; only the product ID and MAC decide the result.
    ''' </summary>
    Public Function Fits(ByVal sActivationcode As String) As Boolean
        'Checks wether the activationcode fits the software-key and serialno.

        m_sActivationcode = ""
        If Not (Len(sActivationcode) = 20) And Not (Len(sActivationcode) = 24) Then
            Return False
        Else
            ' Val of a letter or of "0" is 0, so the code must start with the digit 1 to 9.
            If Val(sActivationcode.Substring(0, 1)) = 0 Then
                Return False
            Else

                Dim i As Integer

                Dim s As String = Replace(sActivationcode, "-", "")

                i = Val(s.Substring(0, 1))

                If (i = 0) Or Not (Len(s) = 20) Then
                    Return False
                Else
                    ' Uppercased because UnCryptStr only shifts characters with codes above 64;
                    ' e.g. with shift 4, "EF" decrypts to "AB".
                    s = s.ToUpper
                    Dim sProductID As String = s.Substring(1, 2)

                    Dim sProductIDUncrypted As String = UnCryptStr(sProductID, i)

                    If m_sProductID <> sProductIDUncrypted Then
                        Return False
                    End If

                    Dim sIni As String = s.Substring(3, 2)
                    Dim iLen As Integer = Val(s.Substring(5, 2))
                    Dim sMac As String = s.Substring(7, 12)

                    ' Decrypted with the code's own shift and compared with m_sMac, which Load
                    ' decrypted with the stored shift.
                    Dim sMacUncrypted As String = GetUncryptedMac(sMac, i, False)

                    Dim iVersion As Integer = Val(s.Substring(19, 1))

                    If sMacUncrypted = m_sMac Then
                        Fits = True
                        m_sActivationcode = sActivationcode
                        ' Persisted only on a match, so Load picks it up on the next start.
                        Registry.SetValue(m_sRegistryKey, "Activationkey", m_sActivationcode)
                    Else
                        Return False
                    End If

                End If
            End If
        End If

    End Function
    Private Function HandleEMailLen() As String
        'The length of the EMail-adress byte is interpreted. 

        If m_sEMail = "" Then
            m_sIni = "00"
            m_iLen = 0
            Return "00"
        Else
            m_sIni = (m_sEMail.Substring(0, 1) & m_sEMail.Substring(m_sEMail.LastIndexOf("@") - 1, 1)).ToUpper
            HandleEMailLen = Format(Len(m_sEMail) - 2, "00")
            ' The string result converts implicitly to Integer, e.g. "05" becomes 5.
            m_iLen = HandleEMailLen
        End If
    End Function
    ''' <summary>
    ''' Missing registry values fall back to defaults. The serial is shift + 12 MAC characters + 2
    ''' length digits + 2 initials + version + 2 product-ID characters, 20 in all with a one-digit
    ''' version; the inserts at 4, 9, 14 and 19 split it into five groups of four.
    ''' </summary>
    Public Function Load(ByVal sRegistryKey As String) As String

        Dim i As Integer
        Dim s, sEMailLen As String

        m_sRegistryKey = sRegistryKey
        m_dtInstDate = Registry.GetValue(m_sRegistryKey, "DT", Today())

        Dim sRandom As String = Registry.GetValue(m_sRegistryKey, "RN", "0")
        m_iRandom = sRandom

        m_sCryptMac = Registry.GetValue(m_sRegistryKey, "MA", "000000000000")
        m_sMac = GetUncryptedMac(m_sCryptMac, m_iRandom)

        m_sCryptProductID = Registry.GetValue(m_sRegistryKey, "PC", "00")
        m_sProductID = UnCryptStr(m_sCryptProductID, m_iRandom)


        Dim sVersion As String = Registry.GetValue(m_sRegistryKey, "VI", "0")
        m_iVersion = sVersion


        m_sEMail = Registry.GetValue(m_sRegistryKey, "EMail", "")
        sEMailLen = HandleEMailLen()
        s = sRandom + m_sCryptMac + sEMailLen + m_sIni + sVersion + m_sCryptProductID
        s = s.Insert(4, "-")
        s = s.Insert(9, "-")
        s = s.Insert(14, "-")
        s = s.Insert(19, "-")
        m_sSerialNo = s
        ' Loaded without checking; IsActivated validates it.
        m_sActivationcode = Registry.GetValue(m_sRegistryKey, "Activationkey", "")
        Return s

    End Function
    ''' <summary>
    ''' The install date is written when the registry yields today, i.e. when no date was stored
    ''' yet.
    ''' </summary>
    Public Function Create() As String
        'Creates the activationcode.

        Dim i As Integer
        Dim s As String

        m_dtInstDate = Registry.GetValue(m_sRegistryKey, "DT", Today())

        If (m_dtInstDate = Today) Then
            Registry.SetValue(m_sRegistryKey, "DT", Today.ToString)
        End If

        Randomize()

        ' Converting to Integer rounds, e.g. Rnd() = 0.5 gives 5.0 and a shift of 5.
        m_iRandom = (Rnd() * 9) + 0.5
        Registry.SetValue(m_sRegistryKey, "RN", m_iRandom.ToString)

        'MAC-Adress
        m_sMac = macAdressGetFirstReal()

        m_sCryptMac = GetCryptedMac(m_sMac, m_iRandom)
        Registry.SetValue(m_sRegistryKey, "MA", m_sCryptMac)

        'ProductID
        m_sCryptProductID = CryptStr(m_sProductID, m_iRandom)
        Registry.SetValue(m_sRegistryKey, "PC", m_sCryptProductID)


        'Version
        Registry.SetValue(m_sRegistryKey, "VI", m_iVersion.ToString)

        ' Unlike Load, this puts two random numbers where the e-mail length and initials go; Rnd()
        ' * 89 + 9.5 lies in [9.5, 98.5), so each rounds to 10..98 and always has two digits.
        s = m_iRandom.ToString + m_sCryptMac + CInt((Rnd() * 89) + 9.5).ToString + CInt((Rnd() * 89) + 9.5).ToString + m_iVersion.ToString + m_sCryptProductID
        s = s.Insert(4, "-")
        s = s.Insert(9, "-")
        s = s.Insert(14, "-")
        s = s.Insert(19, "-")
        m_sSerialNo = s
        Return s

    End Function

    ''' <summary>
    ''' m_iLen is set only by HandleEMailLen, so this stays False until an address is loaded or
    ''' assigned.
    ''' </summary>
    Public Function SerialIsComplete() As Boolean

        'The serial number is complete only if an EMail-Adress is set.
        If (m_iLen > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public ReadOnly Property SerialNo() As String
        Get
            Return m_sSerialNo
        End Get
    End Property


    Public Property ProductID() As String
        Get
            Return m_sProductID
        End Get
        Set(ByVal Value As String)
            m_sProductID = Value
        End Set
    End Property

    Public Property RegistryKey() As String
        Get
            Return m_sRegistryKey
        End Get
        Set(ByVal value As String)
            m_sRegistryKey = value
        End Set
    End Property

    ''' <summary>
    ''' Setting an address first calls Create, which draws a new shift, re-encrypts the MAC and
    ''' product ID and replaces the serial; the address is then stored and its initials and length
    ''' recomputed.
    ''' </summary>
    Public Property EMail() As String
        Get
            Return m_sEMail
        End Get
        Set(ByVal Value As String)

            Create()

            m_sEMail = Value
            Registry.SetValue(m_sRegistryKey, "EMail", m_sEMail)
            HandleEMailLen()
        End Set
    End Property

    Public Property Version() As Integer
        Get
            Return m_iVersion
        End Get
        Set(ByVal Value As Integer)
            m_iVersion = Value
        End Set
    End Property

    ''' <summary>
    ''' Subtracts the shift from each character with a code above 64 and leaves digits unchanged,
    ''' e.g. "C5" with shift 2 gives "A5".
    ''' </summary>
    Private Function UnCryptStr(ByVal sRaw As String, ByVal iRnd As Integer) As String

        Dim i As Integer
        Dim sCrypt As String = ""

        For i = 0 To sRaw.Length - 1
            If (Asc(sRaw.Substring(i, 1)) > 64) Then
                sCrypt += Chr(Asc(sRaw.Substring(i, 1)) - iRnd)
            Else
                sCrypt += sRaw.Substring(i, 1)
            End If
        Next
        Return sCrypt
    End Function

    ''' <summary>
    ''' Inverse of UnCryptStr: "A5" with shift 2 gives "C5".
    ''' </summary>
    Private Function CryptStr(ByVal sRaw As String, ByVal iRnd As Integer) As String

        Dim i As Integer
        Dim sCrypt As String = ""

        For i = 0 To sRaw.Length - 1
            If (Asc(sRaw.Substring(i, 1)) > 64) Then
                sCrypt += Chr(Asc(sRaw.Substring(i, 1)) + iRnd)
            Else
                sCrypt += sRaw.Substring(i, 1)
            End If
        Next

        Return sCrypt

    End Function


    ''' <summary>
    ''' With bSeparated, a colon goes after every two characters, e.g. "001A2B3C4D5E" becomes
    ''' "00:1A:2B:3C:4D:5E".
    ''' </summary>
    Private Function GetUncryptedMac(ByVal sMac As String, ByVal iRnd As Integer, Optional ByVal bSeparated As Boolean = False) As String
        Dim s As String
        s = UnCryptStr(sMac, iRnd)
        If (bSeparated) Then
            s = s.Insert(2, ":")
            s = s.Insert(5, ":")
            s = s.Insert(8, ":")
            s = s.Insert(11, ":")
            s = s.Insert(14, ":")
        End If
        Return s
    End Function


    ''' <summary>
    ''' Colons are stripped before shifting, so a colon-separated MAC yields the 12-character form
    ''' that Fits reads at positions 7-18.
    ''' </summary>
    Private Function GetCryptedMac(ByVal sMac As String, ByVal iRnd As Integer) As String
        If (InStr(sMac, ":") > 0) Then
            sMac = Replace(sMac, ":", "")
        End If
        GetCryptedMac = CryptStr(sMac, iRnd)
    End Function
End Class
