using GALRARIX.OptionsModular;

namespace GALRARIX.Common
{
	/// <summary>What a ContentDisplay shows: a text message or a picture.</summary>
	public class ContentDisplayOptions : BaseOptionObject
	{
		public enum ContentTypeEnum
		{
			Message,
			Picture
		}

		public class ContentTypeOption : BaseOptionValue<ContentTypeEnum>
		{
			public ContentTypeOption(ContentTypeEnum DefaultValue) : base(DefaultValue)
			{
			}
		}

		public ContentTypeOption ContentType;
		public StringOption Message;
		public PictureOption Picture;

		public ContentDisplayOptions() : this("")
		{
		}

		/// <param name="DefaultMessage">The message shown until another is set.</param>
		public ContentDisplayOptions(string DefaultMessage)
		{
			ContentType = new ContentTypeOption(ContentTypeEnum.Message);
			Message = new StringOption(DefaultMessage);
			Picture = new PictureOption();
		}
	}
}
