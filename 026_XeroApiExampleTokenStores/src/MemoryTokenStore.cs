/*
 * Keeps tokens in a dictionary held in process memory and keyed by user id, so nothing outlives
 * the process. Add replaces any token already stored for the same user, and FindUser never finds
 * anyone.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using Xero.Api.Infrastructure.Interfaces;

namespace Xero.Api.Example.TokenStores
{
    public class MemoryTokenStore : ITokenStore
    {
        private readonly IDictionary<string, IToken> _tokens = new ConcurrentDictionary<string, IToken>();

        public IToken Find(string userId)
        {
            // Null or blank ids return null before the lookup, which would otherwise throw on a
            // null key.
            if (String.IsNullOrWhiteSpace(userId))
            {
                return null;
            }

            IToken token;
            _tokens.TryGetValue(userId, out token);

            return token;
        }

        public void Add(IToken token)
        {
            _tokens[token.UserId] = token;
        }

        public void Delete(IToken token)
        {
            if (_tokens.ContainsKey(token.UserId))
            {
                _tokens.Remove(token.UserId);
            }
        }

        public IPMUser FindUser(string userId)
        {
            return null;
        }
    }
}
