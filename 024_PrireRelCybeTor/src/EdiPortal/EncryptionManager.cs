/*
 * Substitutes characters one for one using a table built from two strings of equal length.
 * Position i of the source string maps to position i of the target string.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace PrireRel.CybeTor.EdiPortal
{
    public class EncryptionManager
    {
        private readonly Dictionary<char, char> encryptMapping;

        public EncryptionManager(string encryptionSource, string encryptionTarget)
        {
            // Null, empty or unequal-length strings are rejected before any mapping is built.
            if (string.IsNullOrEmpty(encryptionSource) || string.IsNullOrEmpty(encryptionTarget) ||
                encryptionSource.Length != encryptionTarget.Length)
            {
                throw new ArgumentException("Incorrect encryption definition");
            }
            encryptMapping = new Dictionary<char, char>();
            for (var i = 0; i < encryptionSource.Length; i++)
            {
                // A character repeated in the source string makes Dictionary.Add throw
                // ArgumentException.
                encryptMapping.Add(encryptionSource[i], encryptionTarget[i]);
            }
        }

        public string Encrypt(string source)
        {
            return ConvertString(source, encryptMapping);
        }

        private string ConvertString(string source, Dictionary<char, char> mapping)
        {
            // Unmapped characters first become spaces, then every character is looked up. With
            // source " ab" and target "_xy", "a!b" becomes "a b" and then "x_y". If the source has
            // no space, that lookup throws KeyNotFoundException.
            if (source.Any(x => !mapping.ContainsKey(x)))
            {
                foreach (var ch in source.Where(x => !mapping.ContainsKey(x)).ToList())
                {
                    source = source.Replace(ch, ' ');
                }
            }
            return string.Join(string.Empty, source.Select(x => mapping[x]));
        }
    }
}
