using System;
using Newtonsoft.Json;

namespace JalroTor.Extensions
{
    /// <summary>
    /// Reads integer fields only from JSON integers (or null into a nullable); a float or text value is refused.
    /// </summary>
    public class StrictIntConverter : JsonConverter
    {
        public override bool CanWrite => false;

        public override bool CanConvert(Type objectType)
        {
            Type type = Nullable.GetUnderlyingType(objectType) ?? objectType;
            return type == typeof(long) || type == typeof(int) || type == typeof(short) || type == typeof(byte);
        }

        public override object ReadJson(JsonReader reader, Type objectType, object existingValue, JsonSerializer serializer)
        {
            if (reader.TokenType == JsonToken.Null && Nullable.GetUnderlyingType(objectType) != null)
                return null;
            if (reader.TokenType != JsonToken.Integer)
                throw new JsonSerializationException($"Expected an integer for {reader.Path}, got {reader.TokenType}.");
            return Convert.ChangeType(reader.Value, Nullable.GetUnderlyingType(objectType) ?? objectType);
        }

        public override void WriteJson(JsonWriter writer, object value, JsonSerializer serializer)
        {
            throw new NotSupportedException();
        }
    }
}
