/*
 * Groups the three values a ContentDisplay reads: the content type, which defaults to Message, the
 * message text and the picture. The display reacts to changes of ContentType and Message.
 */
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

		public ContentDisplayOptions()
		{
			ContentType = new ContentTypeOption(ContentTypeEnum.Message);
			Message = new StringOption();
			Picture = new PictureOption();
		}
	}
}
