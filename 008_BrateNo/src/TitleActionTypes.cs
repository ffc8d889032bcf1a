/*
 * Enumerations for a new-or-used choice and for the kinds of title action.
 */
namespace BrateNo {
    public enum NewUsedTypes {
        New,
        Used
    }

    public enum TitleActionTypes {
        Edit,
        Transfer,
        InLieuOf,
        Duplicate
    }
}
