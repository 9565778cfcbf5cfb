/*
 * Holds the fixed names of the .hvsrx project layout (format label, version, the entry paths for
 * the project JSON, the binary data part and the images folder) and one shared
 * JsonSerializerOptions built once. Those options write indented camelCase JSON, omit null
 * properties, and accept numbers given as strings as well as NaN/Infinity literals.
 */
using System.Text.Json;
using System.Text.Json.Serialization;

namespace Easy_HVSR.Hvsrx
{
    /// <summary>
    /// Costanti e opzioni JSON del formato di progetto .hvsrx.
    /// </summary>
    public static class HvsrxFormat
    {
        public const string Extension = ".hvsrx";
        public const string FormatLabel = "easyhvsr-project";
        public const int CurrentVersion = 1;
        public const string ProjectEntry = "project.json";
        public const string DataPart = "parts/data.bin";
        public const string ImagesDir = "images/";

        public static readonly JsonSerializerOptions JsonOptions = Build();

        private static JsonSerializerOptions Build()
        {
            var options = new JsonSerializerOptions
            {
                WriteIndented = true,
                PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
                DefaultIgnoreCondition = JsonIgnoreCondition.WhenWritingNull,
                NumberHandling = JsonNumberHandling.AllowReadingFromString | JsonNumberHandling.AllowNamedFloatingPointLiterals
            };
            // Enums are written as camelCase names; the true flag still accepts plain integers
            // when reading.
            options.Converters.Add(new JsonStringEnumConverter(JsonNamingPolicy.CamelCase, true));
            return options;
        }
    }
}
