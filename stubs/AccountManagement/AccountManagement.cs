// Stand-in for System.DirectoryServices.AccountManagement (directory look-up of a DOMAIN\user's
// groups), which Mono does not ship. A directory is a sign-in service, so this plain stand-in
// binds to no directory: a user is never found, and the callers (Permissions,
// SqlDatabaseInfoObject, SqlMtDatabaseInfoObject) take their own no-domain path, where only the
// SQL Server logins and roles decide. Only the members those callers use.
using System.Collections;
using System.Collections.Generic;

namespace System.DirectoryServices.AccountManagement
{
    public enum ContextType
    {
        Domain = 1
    }

    public class PrincipalContext : IDisposable
    {
        public PrincipalContext(ContextType contextType)
        {
        }

        public void Dispose() { }
    }

    public abstract class Principal : IDisposable
    {
        public string Name { get; set; }

        public void Dispose() { }
    }

    public class GroupPrincipal : Principal
    {
    }

    public class UserPrincipal : Principal
    {
        /// <summary>No directory is bound here, so no user is ever found (Nothing).</summary>
        public static UserPrincipal FindByIdentity(PrincipalContext context, string identityValue)
        {
            return null;
        }

        /// <summary>The groups of a user: a user found in no directory is in none.</summary>
        public PrincipalSearchResult<Principal> GetAuthorizationGroups()
        {
            return new PrincipalSearchResult<Principal>(new List<Principal>());
        }
    }

    public class PrincipalSearchResult<T> : IEnumerable<T>, IDisposable
    {
        private readonly List<T> _items;

        internal PrincipalSearchResult(List<T> items)
        {
            _items = items;
        }

        public IEnumerator<T> GetEnumerator() { return _items.GetEnumerator(); }

        IEnumerator IEnumerable.GetEnumerator() { return _items.GetEnumerator(); }

        public void Dispose() { }
    }
}
