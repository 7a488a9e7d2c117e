''' <summary>
''' Exposes the functions of the native Spanapi.dll library to .NET callers through one class of
''' public wrappers over private Declare imports, and the class holds no state of its own. Text
''' results come back in StringBuilder buffers that the caller creates and sizes. Every wrapper
''' whose first parameter is named as a port or IP address calls the matching WithCom entry point,
''' and the others call the plain one. Several wrappers report a result length: they allocate an
''' eight-byte unmanaged slot, pass its address to the library, read the length back only when the
''' call returned zero, and free the slot on every path. ReturnCode names the codes 0 through 5, but
''' the wrappers return the raw number rather than this enum.
''' </summary>
Public Enum ReturnCode
    ''' <summary>
    ''' Zero is the only value the length-reading wrappers treat as success. Any nonzero result,
    ''' whether listed here or not, makes them skip reading the length and hand the code straight
    ''' back.
    ''' </summary>
    API_OK                 = 0
    API_LIBRARY_FAILED     = 1
    API_NO_RESPONSE        = 2
    API_PORT_OPEN_FAILED   = 3
    API_FAILED             = 4
    API_TIMEOUT            = 5
End Enum

''' <summary>
''' Has no fields. Every public member is an instance function that forwards to a private import,
''' and Declare imports are implicitly Shared, so separate instances share nothing but the native
''' library itself.
''' </summary>
Public Class SpanInteg
    ''' <summary>
    ''' A Declare without a charset modifier marshals String and StringBuilder arguments as ANSI
    ''' text. The library is loaded only when one of these imports is first called, so a missing
    ''' Spanapi.dll surfaces as an exception at that first call, not when the class is constructed.
    ''' </summary>
    Private Declare Function api_CheckExistance Lib "Spanapi.dll" () As IntPtr

    ''' <summary>
    ''' Same check as api_CheckExistance, but it takes the target as one string. That string is sent
    ''' in as a read-only ANSI buffer.
    ''' </summary>
    Private Declare Function api_CheckExistanceWithCom Lib "Spanapi.dll" _
                (ByVal argPortorIpAddress As String) As IntPtr

    ''' <summary>
    ''' Both builders carry the Out attribute, so their current text is not copied to the library.
    ''' Only what the library writes comes back, and each builder's capacity limits how much it can
    ''' take.
    ''' </summary>
    Private Declare Function api_GetTerminalParams Lib "Spanapi.dll" _
                                                                   (<Runtime.InteropServices.Out()> ByVal argTerminalID As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.Out()> ByVal argRetailerID As System.Text.StringBuilder _
                                                                    ) As IntPtr

    ''' <summary>
    ''' Address-taking form of api_GetTerminalParams. The address comes first, and the two output
    ''' builders follow in the same order as the plain form.
    ''' </summary>
    Private Declare Function api_GetTerminalParamsWithCom Lib "Spanapi.dll" _
                                                                   (ByVal argPortOrIpAddress As String, _
                                                                    <Runtime.InteropServices.Out()> ByVal argTerminalID As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.Out()> ByVal argRetailerID As System.Text.StringBuilder _
                                                                    ) As IntPtr


    ''' <summary>
    ''' Single Out builder, so the caller must size it with enough capacity before the call.
    ''' </summary>
    Private Declare Function api_GetCardHolderName Lib "Spanapi.dll" _
                                                                   (<Runtime.InteropServices.Out()> ByVal argCHN As System.Text.StringBuilder _
                                                                    ) As IntPtr

    ''' <summary>
    ''' All four inputs are plain strings that pass through unchanged. Amount and track data must
    ''' already be in the text form the library expects, because nothing in this class formats or
    ''' checks them.
    ''' </summary>
    Private Declare Function api_TriggerTrxTrack2 Lib "Spanapi.dll" _
                                                      (ByVal argCommand As String, _
                                                      ByVal argTrack2 As String, _
                                                      ByVal argAmount As String, _
                                                      ByVal argSubNumber As String _
                                                       ) As IntPtr

    ''' <summary>
    ''' pCallBack is an unmanaged function pointer handed over as is. What it points to must stay
    ''' callable for as long as the library may invoke it. For a pointer made from a delegate, that
    ''' means the caller keeps the delegate referenced.
    ''' </summary>
    Private Declare Function api_TriggerTrxWithListenerWithCom Lib "Spanapi.dll" _
                                                      (ByVal argPortOrIpAddress As String, _
                                                       ByVal pCallBack As IntPtr, _
                                                       ByVal argCommand As String, _
                                                       ByVal argTrack2 As String, _
                                                       ByVal argAmount As String, _
                                                       ByVal argSubNumber As String _
                                                       ) As IntPtr

    ''' <summary>
    ''' Same parameters as api_TriggerTrxWithListenerWithCom, minus the leading address.
    ''' </summary>
    Private Declare Function api_TriggerTrxWithListener Lib "Spanapi.dll" _
                                                      (ByVal pCallBack As IntPtr, _
                                                       ByVal argCommand As String, _
                                                       ByVal argTrack2 As String, _
                                                       ByVal argAmount As String, _
                                                       ByVal argSubNumber As String _
                                                       ) As IntPtr

    ''' <summary>
    ''' In the _ex form, one XML request string takes the place of the command, track, amount and
    ''' sub-number strings.
    ''' </summary>
    Private Declare Function api_TriggerTrxWithListener_ex Lib "Spanapi.dll" _
                                                      (ByVal pCallBack As IntPtr, _
                                                       ByVal argXmlTransactionRequest As String _
                                                       ) As IntPtr

    ''' <summary>
    ''' Address-taking form of the _ex listener call. The order is address, callback, then request.
    ''' </summary>
    Private Declare Function api_TriggerTrxWithListenerWithCom_ex Lib "Spanapi.dll" _
                                                      (ByVal argPortOrIpAddress As String, _
                                                       ByVal pCallBack As IntPtr, _
                                                       ByVal argXmlTransactionRequest As String _
                                                       ) As IntPtr

    ''' <summary>
    ''' Eleven In/Out builders follow the four inputs. In/Out means each builder's existing text is
    ''' also passed to the library, so text left in a reused builder is sent in as well as receiving
    ''' the result.
    ''' </summary>
    Private Declare Function api_PerformEcrTrx Lib "Spanapi.dll" _
                                                   (ByVal argCommand As String, _
                                                    ByVal argTrack2 As String, _
                                                    ByVal argAmount As String, _
                                                    ByVal argSubNumber As String, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardNumber As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argRRN As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argStatusCode As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argHostErrorCode As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAuthCode As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardSchemes As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argDate As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argTime As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAID As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argSTAN As System.Text.StringBuilder, _
                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argTermID As System.Text.StringBuilder _
                                                    ) As IntPtr

    ''' <summary>
    ''' Identical to api_PerformEcrTrx except for the leading address string. The builders keep the
    ''' same positions after it.
    ''' </summary>
    Private Declare Function api_PerformEcrTrxWithCom Lib "Spanapi.dll" _
                                                                   (ByVal argPortOrIpAddress As String, _
                                                                    ByVal argCommand As String, _
                                                                    ByVal argTrack2 As String, _
                                                                    ByVal argAmount As String, _
                                                                    ByVal argSubNumber As String, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardNumber As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argRRN As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argStatusCode As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argHostErrorCode As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAuthCode As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardSchemes As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argDate As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argTime As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAID As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argSTAN As System.Text.StringBuilder, _
                                                                    <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argTermID As System.Text.StringBuilder _
                                                                    ) As IntPtr

    ''' <summary>
    ''' argXmlResultLen is declared as a Long value, yet the wrappers pass it the address of an
    ''' eight-byte unmanaged slot. The library therefore receives that address as the number, and
    ''' the wrappers afterwards read the length from the slot.
    ''' </summary>
    Private Declare Function api_PerformMadaEcrTrx Lib "Spanapi.dll" _
                                               (ByVal argCommand As String, _
                                                ByVal argTrack2 As String, _
                                                ByVal argAmount As String, _
                                                ByVal argSubNumber As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Address-taking form of api_PerformMadaEcrTrx, using the same builder and length-slot
    ''' convention.
    ''' </summary>
    Private Declare Function api_PerformMadaEcrTrxWithCom Lib "Spanapi.dll" _
                                               (ByVal argPortOrIpAddress As String, _
                                                ByVal argCommand As String, _
                                                ByVal argTrack2 As String, _
                                                ByVal argAmount As String, _
                                                ByVal argSubNumber As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' XML-request form. A single request string replaces the four separate inputs, and the result
    ''' builder and length slot are handled as in api_PerformMadaEcrTrx.
    ''' </summary>
    Private Declare Function api_PerformMadaEcrTrx_ex Lib "Spanapi.dll" _
                                               (ByVal argXmlTransactionRequest As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Address-taking form of api_PerformMadaEcrTrx_ex.
    ''' </summary>
    Private Declare Function api_PerformMadaEcrTrxWithCom_ex Lib "Spanapi.dll" _
                                               (ByVal argPortOrIpAddress As String, _
                                                ByVal argXmlTransactionRequest As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr
    ''' <summary>
    ''' Takes no request data beyond the address and returns XML through the same builder and
    ''' length-slot pair.
    ''' </summary>
    Private Declare Function api_GetMadaTransactionResultWithCom Lib "Spanapi.dll" _
                                               (ByVal argPortOrIpAddress As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr
    ''' <summary>
    ''' Adds an extra input string, passed unchanged between the address and the result builder.
    ''' </summary>
    Private Declare Function api_GetMadaTransactionResultByAdditDataWithCom Lib "Spanapi.dll" _
                                               (ByVal argPortOrIpAddress As String, _
                                                ByVal argAdditionalData As String, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Form of the result query without an address.
    ''' </summary>
    Private Declare Function api_GetMadaTransactionResult Lib "Spanapi.dll" _
                                               (<Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Form of the recon query without an address, using the same builder and length-slot pair.
    ''' </summary>
    Private Declare Function api_GetMadaRecon Lib "Spanapi.dll" _
                                               (<Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Address-taking form of api_GetMadaRecon.
    ''' </summary>
    Private Declare Function api_GetMadaReconWithCom Lib "Spanapi.dll" _
                                               (ByVal argPortOrIpAddress As String,
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResult As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argXmlResultLen As Long) As IntPtr

    ''' <summary>
    ''' Takes no inputs at all. The eleven In/Out builders differ from the PerformEcrTrx set in two
    ''' places: a response code stands where the host error code was, and an expiration date
    ''' replaces the terminal ID in the last position.
    ''' </summary>
    Private Declare Function api_GetTransactionResult Lib "Spanapi.dll" _
            (<Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardNumber As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argRRN As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argStatusCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argResponseCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAuthCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argCardSchemes As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argDate As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argTime As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argAid As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argStan As System.Text.StringBuilder, _
             <Runtime.InteropServices.In(), Runtime.InteropServices.Out()> ByVal argExpirationDate As System.Text.StringBuilder) As IntPtr

    ''' <summary>
    ''' The claim count comes back as text in a builder, not as a number, so the caller has to parse
    ''' it.
    ''' </summary>
    Private Declare Function api_CheckClaim Lib "Spanapi.dll" _
                                                (<Runtime.InteropServices.Out()> ByVal argClaimCount As System.Text.StringBuilder) As IntPtr

    ''' <summary>
    ''' Ten Out builders come first, and the only input, argID, comes last. This is the reverse of
    ''' the inputs-first order the other imports use.
    ''' </summary>
    Private Declare Function api_GetClaimCopyByNumber Lib "Spanapi.dll" _
            (<Runtime.InteropServices.Out()> ByVal argCardNumber As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argRRN As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argStatusCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argResponseCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argAuthCode As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argCardSchemes As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argDate As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argTime As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argAid As System.Text.StringBuilder, _
             <Runtime.InteropServices.Out()> ByVal argStan As System.Text.StringBuilder, _
             ByVal argID As String) As IntPtr

    ''' <summary>
    ''' Two Out builders and no inputs.
    ''' </summary>
    Private Declare Function api_GetRecResult Lib "Spanapi.dll" _
                                                        (<Runtime.InteropServices.Out()> ByVal argStatusCode As System.Text.StringBuilder, _
                                                         <Runtime.InteropServices.Out()> ByVal argStan As System.Text.StringBuilder _
                                                        ) As IntPtr

    ''' <summary>
    ''' The version length uses the same Long-carrying-an-address convention as the Mada result
    ''' calls, and the version text is written into the builder.
    ''' </summary>
    Private Declare Function api_GetVersion Lib "Spanapi.dll" _
                                                (<Runtime.InteropServices.Out()> ByVal argVersionNumber As System.Text.StringBuilder, _
                                                <Runtime.InteropServices.Out()> ByVal argVersionNumberLen As Long
                                                ) As IntPtr
    ''' <summary>
    ''' The language is a single byte passed by value, and the public wrapper forwards it unchanged.
    ''' </summary>
    Private Declare Function api_SetLang Lib "Spanapi.dll" _
                                                (<Runtime.InteropServices.In()> ByVal argLang As Byte
                                                ) As IntPtr
    ''' <summary>
    ''' Nothing needs setting up here, because the class has no fields and the library is loaded
    ''' lazily on the first import call.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The IntPtr result is converted to Int64 on return. Zero corresponds to ReturnCode.API_OK.
    ''' </summary>
    Public Function CheckExistance() As Int64
        Return api_CheckExistance()
    End Function

    ''' <summary>
    ''' Overload chosen by passing a string. It goes to the WithCom import, and otherwise behaves
    ''' the same as the parameterless check.
    ''' </summary>
    Public Function CheckExistance(ByVal PortorIpAddress As String) As Int64
        Return api_CheckExistanceWithCom(PortorIpAddress)
    End Function

    ''' <summary>
    ''' ByRef on the builders is not needed to receive text, because the library writes into the
    ''' builder objects themselves. This wrapper never replaces the caller's references.
    ''' </summary>
    Public Function GetTerminalParams(ByRef terminalID As System.Text.StringBuilder, _
                                      ByRef retailerID As System.Text.StringBuilder) As Int64
        Return api_GetTerminalParams(terminalID, retailerID)
    End Function

    ''' <summary>
    ''' The address is passed first, and the builders behave as in the parameterless overload.
    ''' </summary>
    Public Function GetTerminalParams(ByVal PortOrIpAddress As String, _
                                      ByRef terminalID As System.Text.StringBuilder, _
                                      ByRef retailerID As System.Text.StringBuilder) As Int64
        Return api_GetTerminalParamsWithCom(PortOrIpAddress, terminalID, retailerID)
    End Function

    ''' <summary>
    ''' The builder's capacity decides how long a name can come back.
    ''' </summary>
    Public Function GetCardHolderName(ByRef argCHN As System.Text.StringBuilder) As Int64
        Return api_GetCardHolderName(argCHN)
    End Function

    ''' <summary>
    ''' The four strings go through unchanged and in the same order, so callers must match that
    ''' order exactly.
    ''' </summary>
    Public Function TriggerTrxTrack2(ByVal Command As String, ByVal Track2 As String, ByVal Amount As String, ByVal SubNumber As String) As Int64
        Return api_TriggerTrxTrack2(Command, Track2, Amount, SubNumber)
    End Function

    ''' <summary>
    ''' This is the only listener wrapper with WithCom in its name. The other address-taking
    ''' listener call is an overload of TriggerTrxTrack2WithListener.
    ''' </summary>
    Public Function TriggerTrxTrack2WithListenerWithCom(ByVal argPortOrIpAddress As String, ByVal pCallback As IntPtr, ByVal Command As String, ByVal Track2 As String, ByVal Amount As String, ByVal SubNumber As String) As Int64
        Return api_TriggerTrxWithListenerWithCom(argPortOrIpAddress, pCallback, Command, Track2, Amount, SubNumber)
    End Function

    ''' <summary>
    ''' Five-argument overload of the listener trigger, carrying the separate command, track, amount
    ''' and sub-number strings.
    ''' </summary>
    Public Function TriggerTrxTrack2WithListener(ByVal pCallback As IntPtr, ByVal Command As String, ByVal Track2 As String, ByVal Amount As String, ByVal SubNumber As String) As Int64
        Return api_TriggerTrxWithListener(pCallback, Command, Track2, Amount, SubNumber)
    End Function

    ''' <summary>
    ''' Two-argument overload, (IntPtr, String). It routes to the _ex import, so the string is
    ''' treated as a whole XML request and not as a command.
    ''' </summary>
    Public Function TriggerTrxTrack2WithListener(ByVal pCallback As IntPtr, ByVal XmlTransactionRequest As String) As Int64
        Return api_TriggerTrxWithListener_ex(pCallback, XmlTransactionRequest)
    End Function

    ''' <summary>
    ''' Three-argument overload, (String, IntPtr, String). Because a string comes first, it is told
    ''' apart from the two-argument form and routes to the WithCom_ex import.
    ''' </summary>
    Public Function TriggerTrxTrack2WithListener(ByVal argPortOrIpAddress As String, ByVal pCallback As IntPtr, ByVal XmlTransactionRequest As String) As Int64
        Return api_TriggerTrxWithListenerWithCom_ex(argPortOrIpAddress, pCallback, XmlTransactionRequest)
    End Function

    ''' <summary>
    ''' The parameter named DateTime carries the date field and hides the System.DateTime type name
    ''' inside this method. Time is a separate builder.
    ''' </summary>
    Public Function PerformEcrTrx(ByVal Command As String, _
                                     ByVal Track2 As String, _
                                     ByVal Amount As String, _
                                     ByVal SubNumber As String, _
                                     ByRef CardNumber As System.Text.StringBuilder, _
                                     ByRef RRN As System.Text.StringBuilder, _
                                     ByRef StatusCode As System.Text.StringBuilder, _
                                     ByRef HostErrorCode As System.Text.StringBuilder, _
                                     ByRef AuthCode As System.Text.StringBuilder, _
                                     ByRef CardSchemes As System.Text.StringBuilder, _
                                     ByRef DateTime As System.Text.StringBuilder, _
                                     ByRef Time As System.Text.StringBuilder, _
                                     ByRef AID As System.Text.StringBuilder, _
                                     ByRef STAN As System.Text.StringBuilder, _
                                     ByRef TermID As System.Text.StringBuilder _
                                     ) As Int64
        ' Arguments are positional and must line up with the import's order. Swapping two builders
        ' here would put one field's text into another without any error.
        Return api_PerformEcrTrx(Command, Track2, Amount, SubNumber, _
                                      CardNumber, RRN, StatusCode, _
                                      HostErrorCode, AuthCode, CardSchemes, _
                                      DateTime, Time, AID, STAN, TermID)
    End Function

    ''' <summary>
    ''' Overloaded on a leading address string. The remaining fifteen parameters match the overload
    ''' above one for one.
    ''' </summary>
    Public Function PerformEcrTrx(ByVal argPortOrIpAddress As String, _
                                     ByVal Command As String, _
                                     ByVal Track2 As String, _
                                     ByVal Amount As String, _
                                     ByVal SubNumber As String, _
                                     ByRef CardNumber As System.Text.StringBuilder, _
                                     ByRef RRN As System.Text.StringBuilder, _
                                     ByRef StatusCode As System.Text.StringBuilder, _
                                     ByRef HostErrorCode As System.Text.StringBuilder, _
                                     ByRef AuthCode As System.Text.StringBuilder, _
                                     ByRef CardSchemes As System.Text.StringBuilder, _
                                     ByRef DateTime As System.Text.StringBuilder, _
                                     ByRef Time As System.Text.StringBuilder, _
                                     ByRef AID As System.Text.StringBuilder, _
                                     ByRef STAN As System.Text.StringBuilder, _
                                     ByRef TermID As System.Text.StringBuilder _
                                     ) As Int64
        ' The address goes first, then the same fifteen arguments in the same order as the call
        ' without an address.
        Return api_PerformEcrTrxWithCom(argPortOrIpAddress, Command, Track2, Amount, SubNumber, _
                                      CardNumber, RRN, StatusCode, _
                                      HostErrorCode, AuthCode, CardSchemes, _
                                      DateTime, Time, AID, STAN, TermID)
    End Function

    ''' <summary>
    ''' Returns the library's code. On zero it also sets XmlResultLen from an unmanaged slot the
    ''' library fills. On any nonzero code XmlResultLen keeps whatever value the caller passed in,
    ''' and the slot is freed either way. The XML text itself lands in XmlResult, so the caller must
    ''' create that builder with enough capacity first.
    ''' </summary>
    Public Function PerformMadaEcrTrx(ByVal Command As String, ByVal Track2 As String, ByVal Amount As String, ByVal SubNumber As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        ' SizeOf of a Long is 8, so this allocates eight bytes of unmanaged memory. Its contents
        ' start undefined and are only meaningful after the library writes them.
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            ' memLenPtr is an IntPtr passed where the import expects a Long, so the library
            ' receives the slot's address as a 64-bit value.
            api_ret = api_PerformMadaEcrTrx(Command, Track2, Amount, SubNumber, XmlResult, memLenPtr)
                
            ' Any nonzero code counts as failure. For example, a result of 5 (API_TIMEOUT) returns
            ' 5 here and the slot is never read.
            If (api_ret) Then
                PerformMadaEcrTrx = api_ret
                ' Exit Function inside Try still runs the Finally block, so the slot is freed on
                ' this early path too.
                Exit Function
            Else
                ' RetArray(8) declares indices 0 through 8, which is nine bytes. Only the first
                ' eight are filled and read.
                Dim RetArray(8) As Byte
                ' Copies exactly the eight bytes allocated above into the managed array.
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                ' BitConverter follows the machine's byte order. On a little-endian machine, slot
                ' bytes 2A 01 00 00 00 00 00 00 give 42 + 1×256 = 298.
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            ' Runs on both the success and the early-return path, so the unmanaged slot never
            ' outlives the call.
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        ' Reached only when the result was zero, so this returns 0 after the length has been
        ' stored.
        PerformMadaEcrTrx = api_ret
    End Function

    ''' <summary>
    ''' Same slot lifecycle and zero-only length read as PerformMadaEcrTrx, with the address passed
    ''' first.
    ''' </summary>
    Public Function PerformMadaEcrTrxWithCom(ByVal PortOrIpAddress As String, ByVal Command As String, ByVal Track2 As String, ByVal Amount As String, ByVal SubNumber As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        ' Eight-byte slot, as SizeOf on a Long gives.
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_PerformMadaEcrTrxWithCom(PortOrIpAddress, Command, Track2, Amount, SubNumber, XmlResult, memLenPtr)

            ' A nonzero code returns at once, leaving XmlResultLen unchanged.
            If (api_ret) Then
                PerformMadaEcrTrxWithCom = api_ret
                Exit Function
            Else
                ' Nine-element array, of which only the first eight bytes are used.
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            ' Freed on every path, including the early Exit Function.
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        PerformMadaEcrTrxWithCom = api_ret
    End Function

    ''' <summary>
    ''' XML-request form of PerformMadaEcrTrx. One request string goes in, and the result text and
    ''' length come back by the same slot pattern.
    ''' </summary>
    Public Function PerformMadaEcrTrxXmlReq(ByVal XmlTransactionRequest As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_PerformMadaEcrTrx_ex(XmlTransactionRequest, XmlResult, memLenPtr)

            ' Only a zero code goes on to read the length from the slot.
            If (api_ret) Then
                PerformMadaEcrTrxXmlReq = api_ret
                Exit Function
            Else
                ' The eight slot bytes are turned into the length in the machine's byte order.
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        PerformMadaEcrTrxXmlReq = api_ret
    End Function

    ''' <summary>
    ''' Address-taking form of PerformMadaEcrTrxXmlReq, with the same allocate, call, read-on-zero
    ''' and free sequence.
    ''' </summary>
    Public Function PerformMadaEcrTrxXmlReqWithCom(ByVal PortOrIpAddress As String, ByVal XmlTransactionRequest As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_PerformMadaEcrTrxWithCom_ex(PortOrIpAddress, XmlTransactionRequest, XmlResult, memLenPtr)

            ' A nonzero code skips the length read, but Finally still frees the slot.
            If (api_ret) Then
                PerformMadaEcrTrxXmlReqWithCom = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        PerformMadaEcrTrxXmlReqWithCom = api_ret
    End Function

    ''' <summary>
    ''' This overload takes the address and calls the WithCom import, even though its name carries
    ''' no WithCom suffix. Overloads are told apart only by parameter count and type.
    ''' </summary>
    Public Function GetMadaTransactionResult(ByVal PortOrIpAddress As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_GetMadaTransactionResultWithCom(PortOrIpAddress, XmlResult, memLenPtr)
            ' The length is read back only after a zero result.
            If (api_ret) Then
                GetMadaTransactionResult = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetMadaTransactionResult = api_ret
    End Function

    ''' <summary>
    ''' Four-parameter overload. The second string is passed as the additional data to the
    ''' ByAdditDataWithCom import.
    ''' </summary>
    Public Function GetMadaTransactionResult(ByVal PortOrIpAddress As String, ByVal AdditionalData As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_GetMadaTransactionResultByAdditDataWithCom(PortOrIpAddress, AdditionalData, XmlResult, memLenPtr)
            ' Same zero-only length read as the other result overloads.
            If (api_ret) Then
                GetMadaTransactionResult = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetMadaTransactionResult = api_ret
    End Function
    ''' <summary>
    ''' Two-parameter overload with no address, calling the plain import.
    ''' </summary>
    Public Function GetMadaTransactionResult(ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_GetMadaTransactionResult(XmlResult, memLenPtr)
            ' A nonzero code returns early, and the slot is still freed by Finally.
            If (api_ret) Then
                GetMadaTransactionResult = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetMadaTransactionResult = api_ret
    End Function

    ''' <summary>
    ''' Recon query without an address. The result builder and length slot follow the same lifecycle
    ''' as the Mada transaction calls.
    ''' </summary>
    Public Function GetMadaRecon(ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_GetMadaRecon(XmlResult, memLenPtr)
            ' Only a zero result reads the recon length.
            If (api_ret) Then
                GetMadaRecon = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetMadaRecon = api_ret
    End Function

    ''' <summary>
    ''' Overloaded on a leading address string that routes to the WithCom recon import.
    ''' </summary>
    Public Function GetMadaRecon(ByVal PortOrIpAddress As String, ByRef XmlResult As System.Text.StringBuilder, ByRef XmlResultLen As Long) As Int64
        Dim api_ret As Int64
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(XmlResultLen))
        Try
            api_ret = api_GetMadaReconWithCom(PortOrIpAddress, XmlResult, memLenPtr)
            ' Same early return on nonzero, with Finally still freeing the slot.
            If (api_ret) Then
                GetMadaRecon = api_ret
                Exit Function
            Else
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                XmlResultLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetMadaRecon = api_ret
    End Function

    ''' <summary>
    ''' Plain pass-through of the eleven builders. The caller must size each one, and any text
    ''' already in them is sent to the library because the import marks them In/Out.
    ''' </summary>
    Public Function GetTransactionResult(ByRef argCardNumber As System.Text.StringBuilder, _
                                         ByRef argRRN As System.Text.StringBuilder, _
                                         ByRef argStatusCode As System.Text.StringBuilder, _
                                         ByRef argResponseCode As System.Text.StringBuilder, _
                                         ByRef argAuthCode As System.Text.StringBuilder, _
                                         ByRef argCardSchemes As System.Text.StringBuilder, _
                                         ByRef argDate As System.Text.StringBuilder, _
                                         ByRef argTime As System.Text.StringBuilder, _
                                         ByRef argAid As System.Text.StringBuilder, _
                                         ByRef argStan As System.Text.StringBuilder, _
                                         ByRef argExpirationDate As System.Text.StringBuilder) As Int64
        ' The order here must match the import, and it ends with the expiration date, not a
        ' terminal ID.
        Return api_GetTransactionResult(argCardNumber, argRRN, argStatusCode, argResponseCode, argAuthCode, argCardSchemes, argDate, argTime, argAid, argStan, argExpirationDate)
    End Function

    ''' <summary>
    ''' Unlike every other wrapper, this one returns Integer, so the IntPtr result is narrowed to 32
    ''' bits instead of converted to Int64.
    ''' </summary>
    Public Function CheckClaim(ByRef argClaimCount As System.Text.StringBuilder) As Integer
        ' Assigning to the function name sets the return value, the same as Return would here.
        CheckClaim = api_CheckClaim(argClaimCount)
    End Function

    ''' <summary>
    ''' The ten builders receive the claim copy's fields, and argID is the only input, passed in
    ''' last.
    ''' </summary>
    Public Function GetClaimCopyByNumber(ByRef argCardNumber As System.Text.StringBuilder, _
                                         ByRef argRRN As System.Text.StringBuilder, _
                                         ByRef argStatusCode As System.Text.StringBuilder, _
                                         ByRef argResponseCode As System.Text.StringBuilder, _
                                         ByRef argAuthCode As System.Text.StringBuilder, _
                                         ByRef argCardSchemes As System.Text.StringBuilder, _
                                         ByRef argDate As System.Text.StringBuilder, _
                                         ByRef argTime As System.Text.StringBuilder, _
                                         ByRef argAid As System.Text.StringBuilder, _
                                         ByRef argStan As System.Text.StringBuilder, _
                                         ByVal argID As String) As Int64

        ' argID is passed last, after all ten output builders.
        Return api_GetClaimCopyByNumber(argCardNumber, argRRN, argStatusCode, argResponseCode, argAuthCode, argCardSchemes, argDate, argTime, argAid, argStan, argID)
    End Function

    ''' <summary>
    ''' Takes two builders and no inputs, and returns the library's code converted to Int64.
    ''' </summary>
    Public Function GetRecResult(ByRef argStatusCode As System.Text.StringBuilder, _
                                 ByRef argStan As System.Text.StringBuilder) As Int64
        Return api_GetRecResult(argStatusCode, argStan)
    End Function

    ''' <summary>
    ''' Uses the same allocate, call, read-on-zero and free pattern as the Mada result calls. Here
    ''' the length is that of the version text written into VersionNumber.
    ''' </summary>
    Public Function GetVersion(ByRef VersionNumber As System.Text.StringBuilder, _
                                ByRef VersionNumberLen As Long) As Int64
        Dim api_ret As Int64
        ' Eight-byte slot, sized from the Long parameter.
        Dim memLenPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(VersionNumberLen))
        Try
            api_ret = api_GetVersion(VersionNumber, memLenPtr)
            ' On a nonzero code VersionNumberLen keeps the caller's value.
            If (api_ret) Then
                GetVersion = api_ret
                Exit Function
            Else
                ' Nine-element array, of which only the first eight bytes are filled from the
                ' slot.
                Dim RetArray(8) As Byte
                Runtime.InteropServices.Marshal.Copy(memLenPtr, RetArray, 0, 8)
                ' The eight slot bytes are read back in the machine's byte order.
                VersionNumberLen = BitConverter.ToInt64(RetArray, 0)
            End If
        Finally
            ' The slot is freed on both the early and the normal path.
            Runtime.InteropServices.Marshal.FreeHGlobal(memLenPtr)
        End Try
        GetVersion = api_ret
    End Function

    ''' <summary>
    ''' Passes the single byte through unchanged and converts the library's result to Int64.
    ''' </summary>
    Public Function SetLang(ByVal lang As Byte) As Int64
        Return api_SetLang(lang)
    End Function
End Class
