using System;
using System.Collections.Generic;

namespace GALRARIX.Common
{
	/// <summary>A list of disposables that are all disposed, and removed, when the list is disposed.</summary>
	public class DisposableList : List<IDisposable>, IDisposable
	{
		public void Dispose()
		{
			foreach (IDisposable Item in this)
			{
				Item.Dispose();
			}
			Clear();
		}
	}
}
