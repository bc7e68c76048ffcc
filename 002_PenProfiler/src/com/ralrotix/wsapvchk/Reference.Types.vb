' Holds the reply shapes and asynchronous completion types for a web service client: nine Response
' classes are read from the service's XML by XmlSerializer, each a bag of public properties over
' private fields and each carrying an ErrorCode and ErrorName pair beside its payload. Several
' replies nest arrays of item classes, such as Linea and Ottica, Lamp, and Accessory with its own
' ColoreAccessorio array. Each of the thirteen CompletedEventArgs classes wraps an Object array
' whose first element is cast to one reply type, and each delegate gives the handler signature for
' one such class. Reading Result when Error is set or Cancelled is True throws, so a handler
' checks those first.
Namespace com.ralrotix.wsapvchk
    
    ''' <summary>
    ''' Reply to the version check, read by both the CheckVersionApplication and
    ''' CheckUserVersionApplication completions. XmlType puts the type in the service's XML
    ''' namespace, so the serializer matches child elements by property name within it; Serializable
    ''' allows runtime serialization, DebuggerStepThrough makes the debugger step over these
    ''' accessors, and DesignerCategory keeps the class out of the visual designer. The version
    ''' values stay strings, so any ordering must be parsed by the caller: compared as text, "10"
    ''' sorts before "9".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class CheckVersionResponse
        
        ''' <summary>
        ''' Every backing field in this file is read and written only through its property, which
        ''' neither checks nor converts, so Nothing, an empty string or any other value set by the
        ''' serializer or by code comes back exactly as stored.
        ''' </summary>
        Private majorVersionField As String
        
        Private minorVersionField As String
        
        Private dataVersionField As String
        
        ''' <summary>
        ''' The three link strings arrive with no format check here; a caller that opens one has to
        ''' handle Nothing when the reply omits it and any text that is not usable as a location.
        ''' </summary>
        Private linkSetupEsternoField As String
        
        Private linkDataEsternoField As String
        
        Private linkSetupInternoField As String
        
        ''' <summary>
        ''' An Integer field defaults to 0, so when the reply has no ErrorCode element it reads 0,
        ''' the same as an explicit 0; this class alone cannot tell the two apart.
        ''' </summary>
        Private errorCodeField As Integer
        
        ''' <summary>
        ''' ErrorName is Nothing when its element is absent, so any string operation on it needs a
        ''' Nothing check first.
        ''' </summary>
        Private errorNameField As String
        
        ''' <summary>
        ''' XmlSerializer fills only public properties that have both a getter and a setter, so each
        ''' Set block in these reply classes is what lets deserialization populate the object;
        ''' removing a setter would leave that value at its default after a call.
        ''' </summary>
        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = Value
            End Set
        End Property
        
        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = Value
            End Set
        End Property
        
        Public Property DataVersion() As String
            Get
                Return Me.dataVersionField
            End Get
            Set
                Me.dataVersionField = Value
            End Set
        End Property
        
        ''' <summary>
        ''' LinkSetupEsterno and LinkSetupInterno differ only in name and backing field; nothing in
        ''' this class decides which one applies, so that choice rests with the caller.
        ''' </summary>
        Public Property LinkSetupEsterno() As String
            Get
                Return Me.linkSetupEsternoField
            End Get
            Set
                Me.linkSetupEsternoField = Value
            End Set
        End Property
        
        Public Property LinkDataEsterno() As String
            Get
                Return Me.linkDataEsternoField
            End Get
            Set
                Me.linkDataEsternoField = Value
            End Set
        End Property
        
        Public Property LinkSetupInterno() As String
            Get
                Return Me.linkSetupInternoField
            End Get
            Set
                Me.linkSetupInternoField = Value
            End Set
        End Property
        
        ''' <summary>
        ''' The error pair travels in the same object as the version fields, and nothing here clears
        ''' those fields when ErrorCode is set, so a reply can carry values in both at once.
        ''' </summary>
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply of GetCLOEvvanixCode. EvvanixCode and Ente are free strings and are Nothing when not sent.
    ''' The ErrorCode and ErrorName pair behaves as in CheckVersionResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class CLOEvvanixCodeResponse
        
        Private evvanixCodeField As String
        
        Private enteField As String
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        ''' <summary>
        ''' With no XmlElement attribute renaming them, the property names EvvanixCode and Ente are
        ''' also the element names the serializer looks for; renaming a property stops it matching
        ''' the service reply, and the value then stays Nothing.
        ''' </summary>
        Public Property EvvanixCode() As String
            Get
                Return Me.evvanixCodeField
            End Get
            Set
                Me.evvanixCodeField = Value
            End Set
        End Property
        
        Public Property Ente() As String
            Get
                Return Me.enteField
            End Get
            Set
                Me.enteField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Item type with an Integer id and a description string; in this file it appears only as the
    ''' element type of CLOLinesOpticsResponse.Optics, and it carries no error pair of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class Ottica
        
        ''' <summary>
        ''' IdOttica reads 0 when the element is absent, so 0 stands both for an id of zero and for
        ''' a missing id.
        ''' </summary>
        Private idOtticaField As Integer
        
        Private descOtticaField As String
        
        Public Property IdOttica() As Integer
            Get
                Return Me.idOtticaField
            End Get
            Set
                Me.idOtticaField = Value
            End Set
        End Property
        
        Public Property DescOttica() As String
            Get
                Return Me.descOtticaField
            End Get
            Set
                Me.descOtticaField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as Ottica, an Integer id with a description, used only as the element type of
    ''' CLOLinesOpticsResponse.Lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class Linea
        
        Private idLineaField As Integer
        
        Private descLineaField As String
        
        Public Property IdLinea() As Integer
            Get
                Return Me.idLineaField
            End Get
            Set
                Me.idLineaField = Value
            End Set
        End Property
        
        Public Property DescLinea() As String
            Get
                Return Me.descLineaField
            End Get
            Set
                Me.descLineaField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply with two independent arrays, Lines of Linea and Optics of Ottica; nothing in the type
    ''' ties an entry in one array to the entry at the same index in the other, so a reply with 3
    ''' Linea and 5 Ottica is valid.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class CLOLinesOpticsResponse
        
        ''' <summary>
        ''' Array fields hold the array instance itself and the getter returns that same instance,
        ''' so a caller that changes an element changes it for every other holder of this reply.
        ''' </summary>
        Private linesField() As Linea
        
        Private opticsField() As Ottica
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        ''' <summary>
        ''' Each array property maps to a wrapper element with one child per item; when the wrapper
        ''' is absent the property stays Nothing, and a For Each over Nothing throws, so loops over
        ''' Lines or Optics need a Nothing check.
        ''' </summary>
        Public Property Lines() As Linea()
            Get
                Return Me.linesField
            End Get
            Set
                Me.linesField = Value
            End Set
        End Property
        
        Public Property Optics() As Ottica()
            Get
                Return Me.opticsField
            End Get
            Set
                Me.opticsField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Entry inside LampsResponse.Lamps: four strings plus Numero_Lampade, the only Integer, which
    ''' reads 0 when the reply leaves it out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class Lamp
        
        ''' <summary>
        ''' Cod_Lamp is a string, so a code such as "007" keeps its leading zeros; matching codes
        ''' needs string equality, and converting to a number would make "007" and "7" collide.
        ''' </summary>
        Private cod_LampField As String
        
        Private lampadaField As String
        
        Private numero_LampadeField As Integer
        
        Private tipologiaField As String
        
        Private descrizioneField As String
        
        Public Property Cod_Lamp() As String
            Get
                Return Me.cod_LampField
            End Get
            Set
                Me.cod_LampField = Value
            End Set
        End Property
        
        Public Property Lampada() As String
            Get
                Return Me.lampadaField
            End Get
            Set
                Me.lampadaField = Value
            End Set
        End Property
        
        Public Property Numero_Lampade() As Integer
            Get
                Return Me.numero_LampadeField
            End Get
            Set
                Me.numero_LampadeField = Value
            End Set
        End Property
        
        Public Property Tipologia() As String
            Get
                Return Me.tipologiaField
            End Get
            Set
                Me.tipologiaField = Value
            End Set
        End Property
        
        Public Property Descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply that pairs the strings Cod_Art and Articolo with a Lamp array; AccessoriesResponse has
    ''' the same Cod_Art and Articolo head with an Accessory array instead, but the two share no
    ''' base type, so code that reads the head must be written for each.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class LampsResponse
        
        Private cod_ArtField As String
        
        Private articoloField As String
        
        ''' <summary>
        ''' Lamps stays Nothing when the reply has no wrapper element, while an empty wrapper gives
        ''' a zero-length array, so a caller may meet either form for a reply with no Lamp entries.
        ''' </summary>
        Private lampsField() As Lamp
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property Cod_Art() As String
            Get
                Return Me.cod_ArtField
            End Get
            Set
                Me.cod_ArtField = Value
            End Set
        End Property
        
        Public Property Articolo() As String
            Get
                Return Me.articoloField
            End Get
            Set
                Me.articoloField = Value
            End Set
        End Property
        
        Public Property Lamps() As Lamp()
            Get
                Return Me.lampsField
            End Get
            Set
                Me.lampsField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Entry nested in Accessory.Colori holding the Cod_Colore and Descrizione strings, with no
    ''' error pair of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class ColoreAccessorio
        
        Private cod_ColoreField As String
        
        Private descrizioneField As String
        
        Public Property Cod_Colore() As String
            Get
                Return Me.cod_ColoreField
            End Get
            Set
                Me.cod_ColoreField = Value
            End Set
        End Property
        
        Public Property Descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Second level of the accessories reply: AccessoriesResponse.Accessories holds Accessory items
    ''' and each Accessory holds its own Colori array, so walking the reply needs a Nothing check on
    ''' the outer array and on each inner Colori array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class Accessory
        
        ''' <summary>
        ''' Cod_Acc, Accessorio, Tipologia and Descrizione are plain strings with no link back to
        ''' the parent's Cod_Art, so an Accessory taken out of its reply no longer records which
        ''' Cod_Art it came with.
        ''' </summary>
        Private cod_AccField As String
        
        Private accessorioField As String
        
        Private tipologiaField As String
        
        Private descrizioneField As String
        
        Private coloriField() As ColoreAccessorio
        
        Public Property Cod_Acc() As String
            Get
                Return Me.cod_AccField
            End Get
            Set
                Me.cod_AccField = Value
            End Set
        End Property
        
        Public Property Accessorio() As String
            Get
                Return Me.accessorioField
            End Get
            Set
                Me.accessorioField = Value
            End Set
        End Property
        
        Public Property Tipologia() As String
            Get
                Return Me.tipologiaField
            End Get
            Set
                Me.tipologiaField = Value
            End Set
        End Property
        
        Public Property Descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = Value
            End Set
        End Property
        
        Public Property Colori() As ColoreAccessorio()
            Get
                Return Me.coloriField
            End Get
            Set
                Me.coloriField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply for the accessories call; Accessories may be Nothing while Cod_Art and Articolo hold
    ''' values, so the head and the list are checked separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class AccessoriesResponse
        
        Private cod_ArtField As String
        
        Private articoloField As String
        
        Private accessoriesField() As Accessory
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property Cod_Art() As String
            Get
                Return Me.cod_ArtField
            End Get
            Set
                Me.cod_ArtField = Value
            End Set
        End Property
        
        Public Property Articolo() As String
            Get
                Return Me.articoloField
            End Get
            Set
                Me.articoloField = Value
            End Set
        End Property
        
        Public Property Accessories() As Accessory()
            Get
                Return Me.accessoriesField
            End Get
            Set
                Me.accessoriesField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Image reply with four groups of three values, one each for Image, Drawing and Thumbnail:
    ''' Codice strings, Foto strings, Url strings and Stream byte arrays. Nothing here keeps a Url
    ''' and its Stream consistent, so for each picture a reply may carry the bytes, the Url, both or
    ''' neither.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class ImageiMAXIResponse
        
        Private codiceImageField As String
        
        Private codiceDrawingField As String
        
        Private fotoImageField As String
        
        Private fotoDrawingField As String
        
        Private fotoThumbnailField As String
        
        Private urlImageField As String
        
        Private urlDrawingField As String
        
        Private urlThumbnailField As String
        
        ''' <summary>
        ''' The Stream fields hold raw bytes that travel base64 encoded; every 3 bytes take 4
        ''' characters of text, so a 300-byte thumbnail occupies 400 characters in the reply.
        ''' </summary>
        Private streamImageField() As Byte
        
        Private streamDrawingField() As Byte
        
        Private streamThumbnailField() As Byte
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property CodiceImage() As String
            Get
                Return Me.codiceImageField
            End Get
            Set
                Me.codiceImageField = Value
            End Set
        End Property
        
        Public Property CodiceDrawing() As String
            Get
                Return Me.codiceDrawingField
            End Get
            Set
                Me.codiceDrawingField = Value
            End Set
        End Property
        
        Public Property FotoImage() As String
            Get
                Return Me.fotoImageField
            End Get
            Set
                Me.fotoImageField = Value
            End Set
        End Property
        
        Public Property FotoDrawing() As String
            Get
                Return Me.fotoDrawingField
            End Get
            Set
                Me.fotoDrawingField = Value
            End Set
        End Property
        
        Public Property FotoThumbnail() As String
            Get
                Return Me.fotoThumbnailField
            End Get
            Set
                Me.fotoThumbnailField = Value
            End Set
        End Property
        
        Public Property UrlImage() As String
            Get
                Return Me.urlImageField
            End Get
            Set
                Me.urlImageField = Value
            End Set
        End Property
        
        Public Property UrlDrawing() As String
            Get
                Return Me.urlDrawingField
            End Get
            Set
                Me.urlDrawingField = Value
            End Set
        End Property
        
        Public Property UrlThumbnail() As String
            Get
                Return Me.urlThumbnailField
            End Get
            Set
                Me.urlThumbnailField = Value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType base64Binary makes the serializer decode the element text into this Byte array
        ''' on read and encode it back on write; an absent element leaves the property Nothing
        ''' rather than a zero-length array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property StreamImage() As Byte()
            Get
                Return Me.streamImageField
            End Get
            Set
                Me.streamImageField = Value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property StreamDrawing() As Byte()
            Get
                Return Me.streamDrawingField
            End Get
            Set
                Me.streamDrawingField = Value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property StreamThumbnail() As Byte()
            Get
                Return Me.streamThumbnailField
            End Get
            Set
                Me.streamThumbnailField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lighter image reply returned through GetImages: only the three Foto strings plus the error
    ''' pair, without the Codice, Url or Stream members that ImageiMAXIResponse adds; the two
    ''' classes share no base type, so code written for one does not accept the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class ImageResponse
        
        Private fotoImageField As String
        
        Private fotoDrawingField As String
        
        Private fotoThumbnailField As String
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property FotoImage() As String
            Get
                Return Me.fotoImageField
            End Get
            Set
                Me.fotoImageField = Value
            End Set
        End Property
        
        Public Property FotoDrawing() As String
            Get
                Return Me.fotoDrawingField
            End Get
            Set
                Me.fotoDrawingField = Value
            End Set
        End Property
        
        Public Property FotoThumbnail() As String
            Get
                Return Me.fotoThumbnailField
            End Get
            Set
                Me.fotoThumbnailField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply carrying CertProduct as a plain String array; each entry is an uninterpreted string,
    ''' and the array is Nothing when the reply omits it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class CertificationsResponse
        
        Private certProductField() As String
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property CertProduct() As String()
            Get
                Return Me.certProductField
            End Get
            Set
                Me.certProductField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply whose payload is a System.Data.DataTable; the completions for
    ''' PhotometricDataProductByCodeOrLine, PhotometricDataProductLines, ProductDataByCodeOrLine and
    ''' ProductDataLinesAll all hand back this one type, so the columns a caller finds depend on
    ''' which call produced it, not on this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ralrotix.com/")>  _
    Public Class PhotometricDataResponse
        
        ''' <summary>
        ''' DataTable implements IXmlSerializable, so the serializer hands this element to the
        ''' table's own XML reader, which builds columns from the schema sent with the data; column
        ''' names and types are therefore set by the reply.
        ''' </summary>
        Private dataProductField As System.Data.DataTable
        
        Private errorCodeField As Integer
        
        Private errorNameField As String
        
        Public Property DataProduct() As System.Data.DataTable
            Get
                Return Me.dataProductField
            End Get
            Set
                Me.dataProductField = Value
            End Set
        End Property
        
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = Value
            End Set
        End Property
        
        Public Property ErrorName() As String
            Get
                Return Me.errorNameField
            End Get
            Set
                Me.errorNameField = Value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the asynchronous CheckVersionApplication call; the base class
    ''' AsyncCompletedEventArgs carries Error, Cancelled and UserState, and this class adds only the
    ''' typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckVersionApplicationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array reference passed to the constructor, not a copy; this class reads only
        ''' element 0, so any further elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build one; exception, cancelled and
        ''' userState go straight to the base class, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws TargetInvocationException wrapping Error when Error is
        ''' set, otherwise InvalidOperationException when Cancelled is True, so the cast is reached
        ''' only for a finished call; it then throws InvalidCastException if element 0 is some other
        ''' type, while a Nothing element comes back as Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CheckVersionResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: for a call that failed with a WebException, Error holds it, reading
                ' Result throws TargetInvocationException whose InnerException is that
                ' WebException, and results(0) is never touched.
                Return CType(Me.results(0),CheckVersionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for CheckUserVersionApplication; its Result has the same
    ''' CheckVersionResponse type as CheckVersionApplicationCompletedEventArgs, so one routine
    ''' taking a CheckVersionResponse can process either reply once Result has been read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckUserVersionApplicationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CheckVersionResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CheckVersionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for PhotometricDataProductByCodeOrLine, one of four completion classes whose
    ''' Result is a PhotometricDataResponse; they are distinct sibling types, so a handler typed for
    ''' one cannot be attached to another even though the payload matches.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PhotometricDataProductByCodeOrLineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast path as every Result in this file: errors and cancellation surface
        ''' as exceptions here, and only then is element 0 cast to PhotometricDataResponse.
        ''' </summary>
        Public ReadOnly Property Result() As PhotometricDataResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PhotometricDataResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for PhotometricDataProductLines; Result is cast to PhotometricDataResponse
    ''' exactly as in the ByCodeOrLine variant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PhotometricDataProductLinesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PhotometricDataResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PhotometricDataResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetCertifications; once the guard passes, Result yields a
    ''' CertificationsResponse whose CertProduct array still needs its own Nothing check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCertificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CertificationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CertificationsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetImages, returning the lighter ImageResponse with Foto strings only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetImagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ImageResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' This Result has no Url or Stream members; in this file picture bytes come only
                ' through the GetImages_iMAXI completion and its ImageiMAXIResponse.
                Return CType(Me.results(0),ImageResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetImages_iMAXI; each read of Result returns the same ImageiMAXIResponse
    ''' object held in element 0, not a new one, so its possibly large Stream arrays are shared by
    ''' every reader.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetImages_iMAXICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ImageiMAXIResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ImageiMAXIResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ProductDataByCodeOrLine; despite the different name, Result gives the
    ''' same PhotometricDataResponse type as the two Photometric completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProductDataByCodeOrLineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PhotometricDataResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PhotometricDataResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ProductDataLinesAll, the fourth class sharing the
    ''' PhotometricDataResponse result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProductDataLinesAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PhotometricDataResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PhotometricDataResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetAccessories; after the guard, Result gives an AccessoriesResponse
    ''' whose nested Accessories and Colori arrays each need their own Nothing check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccessoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AccessoriesResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AccessoriesResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetLamps, returning a LampsResponse through the same guard and cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLampsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LampsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LampsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetCLOLinesOptics; Result gives a CLOLinesOpticsResponse with its two
    ''' independent arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCLOLinesOpticsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CLOLinesOpticsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' If element 0 holds a reply of another class, this CType throws
                ' InvalidCastException instead of returning Nothing.
                Return CType(Me.results(0),CLOLinesOpticsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion of GetCLOEvvanixCode. ErrorCode inside Result reads 0 when omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCLOEvvanixCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same Friend constructor as the other completion classes; the results array is stored by
        ''' reference, so a change to it before Result is read changes what Result returns.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CLOEvvanixCodeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLOEvvanixCodeResponse)
            End Get
        End Property
    End Class
End Namespace

Namespace com.ralrotix.wsapvchk
    
    ''' <summary>
    ''' Handler signature for the CheckVersionApplication completion; a method bound here receives
    ''' the sender and the typed arguments, and tests e.Error and e.Cancelled before reading
    ''' e.Result, which throws in either case.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CheckVersionApplicationCompletedEventHandler(ByVal sender As Object, ByVal e As CheckVersionApplicationCompletedEventArgs)
    
    ''' <summary>
    ''' Separate delegate for CheckUserVersionApplication; a handler whose parameter is typed
    ''' CheckVersionApplicationCompletedEventArgs cannot be bound here, since the two argument
    ''' classes are siblings under AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CheckUserVersionApplicationCompletedEventHandler(ByVal sender As Object, ByVal e As CheckUserVersionApplicationCompletedEventArgs)
    
    ''' <summary>
    ''' The delegates from here on follow the same pattern, one per completion class, each binding a
    ''' handler that takes Object and the matching CompletedEventArgs type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub PhotometricDataProductByCodeOrLineCompletedEventHandler(ByVal sender As Object, ByVal e As PhotometricDataProductByCodeOrLineCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub PhotometricDataProductLinesCompletedEventHandler(ByVal sender As Object, ByVal e As PhotometricDataProductLinesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCertificationsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCertificationsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetImagesCompletedEventHandler(ByVal sender As Object, ByVal e As GetImagesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetImages_iMAXI, the only completion in this file whose Result can
    ''' carry picture bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetImages_iMAXICompletedEventHandler(ByVal sender As Object, ByVal e As GetImages_iMAXICompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ProductDataByCodeOrLineCompletedEventHandler(ByVal sender As Object, ByVal e As ProductDataByCodeOrLineCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ProductDataLinesAllCompletedEventHandler(ByVal sender As Object, ByVal e As ProductDataLinesAllCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAccessoriesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccessoriesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLampsCompletedEventHandler(ByVal sender As Object, ByVal e As GetLampsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCLOLinesOpticsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCLOLinesOpticsCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetCLOEvvanixCode; the e it passes exposes a CLOEvvanixCodeResponse
    ''' through Result after the usual error and cancellation guard.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCLOEvvanixCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCLOEvvanixCodeCompletedEventArgs)
    
End Namespace
