Imports System.Data.OleDb


Imports System.Management         ' Needed for ManagementObjectSearcher
Imports System.Management.ManagementException


''' <summary>
''' Builds a user code from the first physical disk and turns that code into an activation code.
''' </summary>
Module ApplicationCODE
    ''' <summary>
    ''' Runs a WMI query for disk index 0, joins four of its properties with "|", then splits them
    ''' again. It adds up the character codes of three of those values; the disk index only chooses
    ''' the disk. On any error it shows a message and returns Nothing.
    ''' </summary>
    Public Function CodiceUTENTE()
        Try
            ' ===========================================================================
            '   Calcolo CODICE DISCO
            ' ===========================================================================
            Dim COMPUTER_CPUSerialNumber As String = ""

            Dim MYcomputer As String = "root\CIMV2"

            COMPUTER_CPUSerialNumber = "SELECT * FROM Win32_DiskDrive  WHERE Index ='0'"
            Dim searcher = New ManagementObjectSearcher(MYcomputer, COMPUTER_CPUSerialNumber)

            Dim INDEXc As String = Nothing
            Dim PNPDEVICEIDc As String = Nothing
            Dim SERIALNUMBERc As String = Nothing
            Dim SIGNATUREc As String = Nothing

            ' Only the last object returned is kept. If no disk matches, INDEXc stays Nothing and
            ' the indexing below throws, which leads to the Catch block.
            For Each queryObj As ManagementBaseObject In searcher.Get()
                INDEXc = queryObj("Index") & "|" & queryObj("PNPDeviceID") & "|" & queryObj("SerialNumber") & "|" & queryObj("Signature")
            Next

            ' .... spezzamento valore
            Dim ElementiDisco() As String
            ElementiDisco = Split(INDEXc, "|")
            Dim INDEX As String = ElementiDisco(0)
            ' Only the part of PNPDeviceID after its last backslash is used. Leading spaces are
            ' trimmed from all three values.
            Dim PNPDEVICEID As String = LTrim(ElementiDisco(1).Split("\").Last)
            Dim SERIALNUMBER As String = LTrim(ElementiDisco(2))
            Dim SIGNATURE As String = LTrim(ElementiDisco(3))

            ' ---------------------------------------------------------------------------

            Dim INDEX_ASC As Long = 0
            ' Each loop adds up the character codes of one string. For example, "AB" gives 65 + 66
            ' = 131.
            For i As Integer = 0 To Len(PNPDEVICEID) - 1
                INDEX_ASC += Asc(PNPDEVICEID.Substring(i, 1))
            Next

            ' SERIALNUMBERc
            Dim SERIALNUMBER_ASC As Long = 0
            For i As Integer = 0 To Len(SERIALNUMBER) - 1
                SERIALNUMBER_ASC += Asc(SERIALNUMBER.Substring(i, 1))
            Next

            ' SIGNATUREc
            Dim SIGNATURE_ASC As Long = 0
            For i As Integer = 0 To Len(SIGNATURE) - 1
                SIGNATURE_ASC += Asc(SIGNATURE.Substring(i, 1))
            Next

            ' *** QUESTO E' IL CODICE UTENTE ***
            Dim CODICE_UTENTE As Long
            ' The sum is cubed. A sum of 1000 gives 1000000000. Sums above about 2097151 overflow
            ' Long when the Double result is converted, and that error is caught.
            CODICE_UTENTE = (INDEX_ASC + SERIALNUMBER_ASC + SIGNATURE_ASC) ^ 3

            ' *** RESTITUISCE IL CODICE UTENTE ***
            Return CODICE_UTENTE.ToString

            ' ===========================================================================
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Computes abs((sqrt(code) × 428 + 428) × 428) and rounds it to a Long. For example,
    ''' "1000000000" gives roughly 5.79 billion.
    ''' </summary>
    Public Function CodiceATTIVAZIONE(ByVal CodiceUTENTE As String)
        Try
            ' CALCOLO CODICE ATTIVAZIONE FUNCTION
            ' ===================================
            Dim ACTIVATION_CODE As Long = 0
            ' The user code string is converted to a number here. Text that is not numeric throws,
            ' and the function then returns Nothing without showing a message.
            ACTIVATION_CODE = Math.Abs(((Math.Sqrt(CodiceUTENTE) * 428) + 428) * 428)

            ' *** RESTITUISCE IL CODICE ATTIVAZIONE  ***
            Return ACTIVATION_CODE.ToString

        Catch ex As Exception
            Return Nothing

        End Try

    End Function



End Module
