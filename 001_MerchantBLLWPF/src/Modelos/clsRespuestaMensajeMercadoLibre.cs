/*
 * Holds a marketplace message reply. The property names are the JSON keys themselves, with no
 * attributes, so renaming a property changes which key it binds to.
 */
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public class MessageModeration
    {
        public string status { get; set; }
        public object reason { get; set; }
        public string source { get; set; }
        /// <summary>
        /// Non-nullable DateTime, so a null moderation date cannot be stored here.
        /// </summary>
        public DateTime moderation_date { get; set; }
    }

    public class MessageResource
    {
        public string id { get; set; }
        public string name { get; set; }
    }

    public class clsRespuestaMensajeMercadoLibre
    {
        public string id { get; set; }
        public string site_id { get; set; }
        public long client_id { get; set; }
        public RespuestaFrom from { get; set; }
        public RespuestaTo to { get; set; }
        public string status { get; set; }
        public object subject { get; set; }
        public string text { get; set; }
        public MessageDate message_date { get; set; }
        public MessageModeration message_moderation { get; set; }
        public object message_attachments { get; set; }
        /// <summary>
        /// Null when the key is absent; each entry carries only an id and a name.
        /// </summary>
        public List<MessageResource> message_resources { get; set; }
        public bool conversation_first_message { get; set; }
    }


}
