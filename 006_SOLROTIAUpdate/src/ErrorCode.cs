/*
 * Defines the two result codes that update operations return, with zero meaning success.
 */
namespace SOLROTIA.Update
{
	public enum ErrorCode : int
	{
		SUCCESS = 0,
		FAILURE = 1,
	}
}
