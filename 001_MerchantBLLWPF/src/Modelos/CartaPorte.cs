/*
 * Plain data classes that nest into one request body and carry no logic:
 * AtributosEnvioCartaPorteFedex wraps a Comment and a CustomerCartaPorteFdx, which ties a Guia to
 * its Ubicaciones and Mercancias. Each Ubicacion pairs an origin and a destination, both of type
 * Destino, with one Domicilio. Mercancias holds a goods count beside the list of Mercancia
 * entries. Callers fill the tree and serialize it; nothing here checks or fills in any value.
 */
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos.CartaPorte
{
    // Body of the FedEx "Carta Porte" request (clsFedex.CreaCartaPorte*); the property names are the wire names.
    public class Destino
    {
        /// <summary>
        /// One class serves both ends of a Ubicacion, so the sender, recipient and station fields
        /// exist on the origin and on the destination alike.
        /// </summary>
        public string IdOrigen { get; set; }
        public string NombreRemitente { get; set; }
        public string RfcRemitente { get; set; }
        public string NombreDestinatario { get; set; }
        public string RfcDestinatario { get; set; }
        public string NumRegIdTrib { get; set; }
        public string ResidenciaFiscal { get; set; }
        public string NumEstacion { get; set; }
        public string NombreEstacion { get; set; }
        public string FechaHoraSalida { get; set; }
    }

    public class Domicilio
    {
        public string Calle { get; set; }
        /// <summary>
        /// The numeric address parts are int, so an unset one stays 0 rather than null, and leading
        /// zeros in a source value do not survive.
        /// </summary>
        public int NumeroExterior { get; set; }
        public int NumeroInterior { get; set; }
        public int Colonia { get; set; }
        public string Localidad { get; set; }
        public string Referencia { get; set; }
        public int Municipio { get; set; }
        public string Estado { get; set; }
        public string Pais { get; set; }
        public int CodigoPostal { get; set; }
    }

    public class Ubicacion
    {
        public Destino Origen { get; set; }
        public Destino Destino { get; set; }
        public Domicilio Domicilio { get; set; }
    }

    public class Ubicaciones
    {
        public List<Ubicacion> Ubicacion { get; set; }
    }

    public class Mercancia
    {
        public int BienesTransp { get; set; }
        public string Descripcion { get; set; }
        public int Cantidad { get; set; }
        public string ClaveUnidad { get; set; }
        public string Unidad { get; set; }
        public string Dimensiones { get; set; }
        public string MaterialPeligroso { get; set; }
        public string CveMaterialPeligroso { get; set; }
        public string Embalaje { get; set; }
        public string DescripEmbalaje { get; set; }
        /// <summary>
        /// Weight and value are strings, so their number format is up to whoever fills them.
        /// </summary>
        public string PesoEnKg { get; set; }
        public string ValorMercancia { get; set; }
        public string Moneda { get; set; }
        public string FraccionArancelaria { get; set; }
        public string UuidComercioExt { get; set; }
    }

    public class Mercancias
    {
        /// <summary>
        /// The caller sets this; nothing here keeps it equal to the length of Mercancia.
        /// </summary>
        public int NumTotalMercancias { get; set; }
        public List<Mercancia> Mercancia { get; set; }
    }

    public class CustomerCartaPorteFdx
    {
        public string Guia { get; set; }
        public Ubicaciones Ubicaciones { get; set; }
        public Mercancias Mercancias { get; set; }
    }

    public class AtributosEnvioCartaPorteFedex
    {
        public string Comment { get; set; }
        public CustomerCartaPorteFdx CustomerCartaPorteFdx { get; set; }
    }
}
